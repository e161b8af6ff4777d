// SQL Server stand-in: databases (CREATE/ALTER/DROP DATABASE, FOR ATTACH, sp_detach_db), BACKUP
// DATABASE ... TO DISK (a plain UTF-8 T-SQL script of the database), RESTORE DATABASE /
// FILELISTONLY / HEADERONLY / VERIFYONLY of such a script, and the few xp_cmdshell commands used.
using System.Globalization;
using System.Text;

namespace SqlServerStandIn;

sealed partial class Session
{
    const string BackupHeader = "-- SQLSERVER STANDIN BACKUP DATABASE [";

    /// <summary>Maps a path the program sends (maybe with backslashes) to this machine's file,
    /// matching each existing folder without regard to case as the program's own file calls do.</summary>
    public static string MapPath(string p)
    {
        if (string.IsNullOrWhiteSpace(p)) throw new SqlError(3201, "Cannot open backup device ''. Operating system error 3(The system cannot find the path specified.).");
        string s = p.Trim().Replace('\\', '/');
        // A path with a drive letter is refused here with error 3201, whereas SQL Server on
        // Windows opens such a path.
        if (s.Length >= 2 && char.IsLetter(s[0]) && s[1] == ':')
            throw new SqlError(3201, $"Cannot open backup device '{p}'. Operating system error 3(The system cannot find the path specified.).");
        if (!s.StartsWith("/")) s = Path.Combine(Program.DataDir, s);
        var parts = s.Split('/', StringSplitOptions.RemoveEmptyEntries);
        string cur = "/";
        foreach (var part in parts)
        {
            string next = Path.Combine(cur, part);
            if (!Directory.Exists(next) && !File.Exists(next) && Directory.Exists(cur))
            {
                var m = Directory.EnumerateFileSystemEntries(cur).FirstOrDefault(e => string.Equals(Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase));
                if (m != null) next = m;
            }
            cur = next;
        }
        return cur;
    }

    string Str(Translator tr, int a, int b)
    {
        if (b == a + 1 && (At(a).K == TK.Word || At(a).K == TK.QName)) return At(a).V;
        var v = Eval(tr.Expr(a, b));
        return v is DBNull ? null : Convert.ToString(v, CultureInfo.InvariantCulture);
    }

    void RegisterDatabase(string name, string datafile, string logfile, string logical)
    {
        Program.Exec(pg, $@"INSERT INTO standin.databases(name, schema, datafile, logfile, logical)
            VALUES ({Catalog.Lit(name)}, {Catalog.Lit(name.ToLowerInvariant())}, {Catalog.Lit(datafile)}, {Catalog.Lit(logfile)}, {Catalog.Lit(logical)})");
        Program.Exec(pg, $"CREATE SCHEMA {Catalog.Q(name)}");
    }

    static void PlaceholderFiles(string name, string datafile, string logfile)
    {
        try
        {
            if (datafile != null && !File.Exists(datafile)) { Directory.CreateDirectory(Path.GetDirectoryName(datafile)!); File.WriteAllText(datafile, $"-- SQLSERVER STANDIN DATA FILE [{name}]: the data is kept by the stand-in's PostgreSQL; sp_detach_db writes it here.\n"); }
            if (logfile != null && !File.Exists(logfile)) { Directory.CreateDirectory(Path.GetDirectoryName(logfile)!); File.WriteAllText(logfile, $"-- SQLSERVER STANDIN LOG FILE [{name}]\n"); }
        }
        catch (Exception e) { Program.Log("files: " + e.Message); }
    }

    void CreateDatabase(int a, int b)
    {
        var tr = new Translator(T, this);
        string name = Str(tr, a + 2, a + 3);
        if (Program.DatabaseName(name) != null) throw new SqlError(1801, $"Database '{name}' already exists. Choose a different database name.");
        var files = new List<string>();
        string logical = null;
        bool attach = false;
        for (int i = a + 3; i < b; i++)
        {
            if (At(i).Is("FILENAME") && At(i + 1).IsOp("=")) files.Add(MapPath(Str(tr, i + 2, i + 3)));
            if (At(i).Is("NAME") && At(i + 1).IsOp("=") && logical == null) logical = Str(tr, i + 2, i + 3);
            if (At(i).Is("ATTACH") || At(i).Is("ATTACH_REBUILD_LOG")) attach = true;
        }
        string data = files.Count > 0 ? files[0] : Path.Combine(Program.DataDir, name + ".mdf");
        string log = files.Count > 1 ? files[1] : Path.Combine(Path.GetDirectoryName(data)!, Path.GetFileNameWithoutExtension(data) + "_log.ldf");
        if (attach)
        {
            string text = File.Exists(data) ? File.ReadAllText(data) : null;
            if (text == null || !text.StartsWith(BackupHeader))
                throw new SqlError(5120, $"Unable to open the physical file \"{data}\". Operating system error 2: \"2(The system cannot find the file specified.)\".");
            LoadScript(name, text, data, log, logical ?? ScriptLogical(text) ?? name, false);
        }
        else
        {
            RegisterDatabase(name, data, log, logical ?? name);
            PlaceholderFiles(name, data, log);
        }
        Catalog.Bump();
        StmtDone(0, 0, false);
    }

    void AlterDatabase(int a, int b)
    {
        var tr = new Translator(T, this);
        string name = At(a + 2).Is("CURRENT") ? Db : Str(tr, a + 2, a + 3);
        string real = Program.DatabaseName(name)
            ?? throw new SqlError(5011, $"User does not have permission to alter database '{name}', the database does not exist, or the database is not in a state that allows access checks.", 14);
        bool kill = false;
        // Only the user-access options, OFFLINE/ONLINE and ROLLBACK IMMEDIATE take effect here.
        // Other options such as MODIFY NAME or SET RECOVERY are accepted and silently ignored,
        // whereas SQL Server applies them.
        for (int i = a + 3; i < b; i++)
        {
            var k = At(i);
            if (k.Is("SINGLE_USER")) Program.Exec(pg, $"UPDATE standin.databases SET user_access = 1 WHERE schema = {Catalog.Lit(real.ToLowerInvariant())}");
            else if (k.Is("RESTRICTED_USER")) Program.Exec(pg, $"UPDATE standin.databases SET user_access = 2 WHERE schema = {Catalog.Lit(real.ToLowerInvariant())}");
            else if (k.Is("MULTI_USER")) Program.Exec(pg, $"UPDATE standin.databases SET user_access = 0 WHERE schema = {Catalog.Lit(real.ToLowerInvariant())}");
            else if (k.Is("OFFLINE")) Program.Exec(pg, $"UPDATE standin.databases SET state = 'OFFLINE' WHERE schema = {Catalog.Lit(real.ToLowerInvariant())}");
            else if (k.Is("ONLINE")) Program.Exec(pg, $"UPDATE standin.databases SET state = 'ONLINE' WHERE schema = {Catalog.Lit(real.ToLowerInvariant())}");
            else if (k.Is("ROLLBACK") && At(i + 1).Is("IMMEDIATE")) kill = true;
        }
        if (kill) Program.KillSessionsIn(real, this);
        StmtDone(0, 0, false);
    }

    void DropDatabase(string name, bool deleteFiles)
    {
        string real = Program.DatabaseName(name);
        if (string.Equals(real, Db, StringComparison.OrdinalIgnoreCase))
            throw new SqlError(3702, $"Cannot drop database \"{real}\" because it is currently in use.");
        var files = Pg($"SELECT datafile, logfile FROM standin.databases WHERE schema = {Catalog.Lit(real.ToLowerInvariant())}");
        // If another session holds locks, the drop waits up to 20 seconds before it fails with
        // 3702. SQL Server fails at once when other users are connected.
        Program.Exec(pg, "SET lock_timeout = '20s'");
        try
        {
            Pg($"DROP SCHEMA IF EXISTS {Catalog.Q(real)} CASCADE");
            Pg($"DELETE FROM standin.views WHERE db = {Catalog.Lit(real.ToLowerInvariant())}");
            Pg($"DELETE FROM standin.databases WHERE schema = {Catalog.Lit(real.ToLowerInvariant())}");
        }
        catch (Npgsql.PostgresException e) when (e.SqlState == "55P03")
        {
            throw new SqlError(3702, $"Cannot drop database \"{real}\" because it is currently in use.");
        }
        finally { Program.Exec(pg, "SET lock_timeout = 0"); }
        Catalog.Bump();
        if (deleteFiles)
            foreach (var f in files.Rows.SelectMany(r => r).OfType<string>())
                try { if (File.Exists(f) && (File.ReadLines(f).FirstOrDefault() ?? "").StartsWith("-- SQLSERVER STANDIN")) File.Delete(f); } catch { }
    }

    void DetachDb(string name)
    {
        string real = Program.DatabaseName(name ?? "") ?? throw new SqlError(15010, $"The database '{name}' does not exist. Supply a valid database name. To see available databases, use sys.databases.");
        var f = Pg($"SELECT datafile, logfile FROM standin.databases WHERE schema = {Catalog.Lit(real.ToLowerInvariant())}").Rows[0];
        string data = f[0] as string ?? Path.Combine(Program.DataDir, real + ".mdf");
        string log = f[1] as string ?? Path.Combine(Program.DataDir, real + "_log.ldf");
        WriteScript(real, data);
        PlaceholderFiles(real, null, log);
        DropDatabase(real, false);
        StmtDone(0, 0, false);
    }

    // ================================================================ BACKUP
    void Backup(int a, int b)
    {
        var tr = new Translator(T, this);
        // Only BACKUP DATABASE is accepted here; SQL Server also takes BACKUP LOG and other forms.
        if (!At(a + 1).Is("DATABASE")) throw new SqlError(102, "Only BACKUP DATABASE is handled by this stand-in.");
        string name = Str(tr, a + 2, a + 3);
        string real = Program.DatabaseName(name ?? "") ?? throw new SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
        int i = a + 3;
        if (!At(i).Is("TO")) throw new SqlError(102, $"Incorrect syntax near '{At(i).Text}'.", 15);
        i++;
        // Only DISK devices are accepted; SQL Server also backs up TO URL and TAPE.
        if (!At(i).Is("DISK")) throw new SqlError(3206, "Only backups TO DISK are handled by this stand-in.");
        i += 2;
        // Only the first device is written, and any further striped devices after a comma are
        // skipped. SQL Server splits the backup across all of them.
        int e = tr.FindTop(i, b, j => At(j).Is("WITH") || At(j).K == TK.Comma);
        string path = MapPath(Str(tr, i, e));
        string setName = null;
        // Of the WITH options, only NAME is read; INIT, FORMAT, COMPRESSION and the rest are
        // ignored.
        for (int j = e; j < b; j++) if (At(j).Is("NAME") && At(j + 1).IsOp("=")) setName = Str(tr, j + 2, j + 3);
        var start = DateTime.Now;
        int pages = WriteScript(real, path);
        Program.Exec($@"INSERT INTO msdb.backupset(database_name, name, backup_start_date, backup_finish_date, type, physical_device_name)
            VALUES ({Catalog.Lit(real)}, {Catalog.Lit(setName)}, {Literal(start)}, {Literal(DateTime.Now)}, 'D', {Catalog.Lit(path)})");
        Info(4035, $"Processed {pages} pages for database '{real}', file '{real}' on file 1.");
        // Elapsed time is fixed at 0.1 seconds, and pages are the script's character count divided
        // by 8192, plus one. For example, a 20,000-character script reports 3 pages. SQL Server
        // reports the pages and time actually taken.
        Info(3014, $"BACKUP DATABASE successfully processed {pages} pages in 0.1 seconds.");
        StmtDone(0, 0, false);
    }

    /// <summary>Writes the database as the backup script. Returns a page count for the messages.</summary>
    int WriteScript(string db, string path)
    {
        string schema = db.ToLowerInvariant();
        var sb = new StringBuilder();
        var logical = Scalar($"SELECT logical FROM standin.databases WHERE schema = {Catalog.Lit(schema)}") as string;
        sb.Append(BackupHeader).Append(db.Replace("]", "]]")).Append("]\n");
        if (!string.IsNullOrEmpty(logical)) sb.Append("-- LOGICAL [").Append(logical.Replace("]", "]]")).Append("]\n");
        sb.Append('\n');
        var tables = Pg($@"SELECT c.oid::int, standin.objname(c.oid) FROM pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace
                          WHERE n.nspname = {Catalog.Lit(schema)} AND c.relkind IN ('r','p') ORDER BY 2").Rows;
        var colsOf = new Dictionary<int, List<(string pg, string name, string decl, bool ident, bool notnull, string def)>>();
        foreach (var t in tables)
        {
            int oid = (int)t[0];
            var cols = Pg($@"SELECT a.attname, standin.colname(c.oid, a.attnum), standin.coldecl(c.oid, a.attnum), a.attidentity <> '', a.attnotnull,
                               nullif(split_part(col_description(c.oid, a.attnum), E'\t', 3), '')
                             FROM pg_class c JOIN pg_attribute a ON a.attrelid = c.oid AND a.attnum > 0 AND NOT a.attisdropped
                             WHERE c.oid = {oid} ORDER BY a.attnum").Rows
                .Select(r => (pg: (string)r[0], name: (string)r[1], decl: (string)r[2], ident: (bool)r[3], notnull: (bool)r[4], def: r[5] as string)).ToList();
            colsOf[oid] = cols;
            sb.Append("CREATE TABLE ").Append(B((string)t[1])).Append(" (\n");
            var lines = cols.Select(c => "    " + B(c.name) + " " + c.decl + (c.ident ? " IDENTITY(1,1)" : "") + (c.notnull ? " NOT NULL" : " NULL") + (c.def != null ? " DEFAULT " + c.def : "")).ToList();
            var idx = Pg($@"SELECT x.indisprimary, x.indisunique, coalesce(nullif(obj_description(ic.oid, 'pg_class'), ''), ic.relname),
                              (SELECT string_agg(standin.colname(x.indrelid, k.attnum) || CASE WHEN (x.indoption[k.n - 1] & 1) = 1 THEN ' DESC' ELSE '' END, E'\n' ORDER BY k.n)
                                 FROM unnest(x.indkey::int2[]) WITH ORDINALITY AS k(attnum, n))
                            FROM pg_index x JOIN pg_class ic ON ic.oid = x.indexrelid WHERE x.indrelid = {oid} ORDER BY 3").Rows;
            var after = new StringBuilder();
            foreach (var ix in idx)
            {
                var icols = ((string)ix[3] ?? "").Split('\n').Select(c => c.EndsWith(" DESC") ? B(c[..^5]) + " DESC" : B(c));
                if ((bool)ix[0]) lines.Add("    CONSTRAINT " + B((string)ix[2]) + " PRIMARY KEY (" + string.Join(", ", icols) + ")");
                else after.Append("CREATE ").Append((bool)ix[1] ? "UNIQUE " : "").Append("INDEX ").Append(B((string)ix[2])).Append(" ON ").Append(B((string)t[1]))
                          .Append(" (").Append(string.Join(", ", icols)).Append(")\n");
            }
            sb.Append(string.Join(",\n", lines)).Append("\n)\n").Append(after);
        }
        sb.Append("GO\n");
        foreach (var def in ViewsInOrder(schema)) sb.Append(def.TrimEnd()).Append("\nGO\n");
        long rows = 0;
        foreach (var t in tables)
        {
            int oid = (int)t[0];
            var cols = colsOf[oid];
            var data = Pg($"SELECT {string.Join(", ", cols.Select(c => Catalog.Q(c.pg)))} FROM {Catalog.Q(schema)}.{Catalog.Q(Scalar($"SELECT relname FROM pg_class WHERE oid = {oid}") as string)} ORDER BY 1").Rows;
            if (data.Count == 0) continue;
            bool ident = cols.Any(c => c.ident);
            string tn = B((string)t[1]);
            if (ident) sb.Append("SET IDENTITY_INSERT ").Append(tn).Append(" ON\n");
            var types = cols.Select(c => SqlType.Parse(c.decl)).ToList();
            for (int k = 0; k < data.Count; k += 100)
            {
                sb.Append("INSERT INTO ").Append(tn).Append(" (").Append(string.Join(", ", cols.Select(c => B(c.name)))).Append(") VALUES\n");
                sb.Append(string.Join(",\n", data.Skip(k).Take(100).Select(r => "(" + string.Join(", ", r.Select((v, j) => TsqlLiteral(v, types[j]))) + ")")));
                sb.Append('\n');
            }
            if (ident) sb.Append("SET IDENTITY_INSERT ").Append(tn).Append(" OFF\n");
            sb.Append("GO\n");
            rows += data.Count;
        }
        var dir = Path.GetDirectoryName(path);
        if (!string.IsNullOrEmpty(dir) && !Directory.Exists(dir))
            throw new SqlError(3201, $"Cannot open backup device '{path}'. Operating system error 3(The system cannot find the path specified.).");
        // The file is always overwritten, whereas SQL Server by default (NOINIT) appends a new
        // backup set to existing media.
        File.WriteAllText(path, sb.ToString(), new UTF8Encoding(false));
        return (int)(sb.Length / 8192 + 1);
    }

    static string B(string name) => "[" + (name ?? "").Replace("]", "]]") + "]";

    static string TsqlLiteral(object v, SqlType t)
    {
        switch (v)
        {
            case null: case DBNull: return "NULL";
            case string s: return "N'" + s.Replace("'", "''") + "'";
            case DateTime d: return t?.T == ST.Date ? "'" + d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) + "'" : "'" + d.ToString("yyyy-MM-ddTHH:mm:ss.fff", CultureInfo.InvariantCulture) + "'";
            case DateOnly d: return "'" + d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) + "'";
            case TimeOnly to: return "'" + to.ToString("HH:mm:ss.fffffff", CultureInfo.InvariantCulture) + "'";
            case byte[] bin: return "0x" + Convert.ToHexString(bin);
            case bool bo: return bo ? "1" : "0";
            case Guid g: return "'" + g + "'";
            case TimeSpan ts: return "'" + ts.ToString("c", CultureInfo.InvariantCulture) + "'";
            case double d: return d.ToString("R", CultureInfo.InvariantCulture);
            case float f: return ((double)f).ToString("R", CultureInfo.InvariantCulture);
        }
        return Convert.ToString(v, CultureInfo.InvariantCulture);
    }

    List<string> ViewsInOrder(string schema)
    {
        var views = Pg($@"SELECT v.id, v.definition, to_regclass(quote_ident(v.db) || '.' || quote_ident(v.name))::oid::bigint FROM standin.views v
                         WHERE v.db = {Catalog.Lit(schema)} ORDER BY v.name").Rows;
        var oidOf = views.Where(r => r[2] is long).ToDictionary(r => (long)r[2], r => (int)r[0]);
        var deps = new Dictionary<int, HashSet<int>>();
        if (oidOf.Count > 0)
        {
            var edges = Pg($@"SELECT DISTINCT w.ev_class::bigint, d.refobjid::bigint FROM pg_depend d JOIN pg_rewrite w ON w.oid = d.objid
                             WHERE d.refobjid = ANY(ARRAY[{string.Join(",", oidOf.Keys)}]::bigint[]::oid[]) AND w.ev_class <> d.refobjid").Rows;
            foreach (var e in edges)
                if (oidOf.TryGetValue((long)e[0], out int from) && oidOf.TryGetValue((long)e[1], out int to))
                {
                    if (!deps.TryGetValue(from, out var set)) deps[from] = set = new HashSet<int>();
                    set.Add(to);
                }
        }
        var done = new HashSet<int>();
        var result = new List<string>();
        var byId = views.ToDictionary(r => (int)r[0], r => (string)r[1]);
        void Visit(int id, int depth)
        {
            if (done.Contains(id) || depth > 200) return;
            if (deps.TryGetValue(id, out var ds)) foreach (var d in ds) Visit(d, depth + 1);
            if (done.Add(id)) result.Add(byId[id]);
        }
        foreach (var r in views.Where(r => r[2] is long)) Visit((int)r[0], 0);
        foreach (var r in views.Where(r => r[2] is not long)) Visit((int)r[0], 0);
        return result;
    }

    // ================================================================ RESTORE
    void Restore(int a, int b)
    {
        var tr = new Translator(T, this);
        string kind = At(a + 1).V.ToUpperInvariant();
        int i = a + 2;
        string target = null;
        if (kind == "DATABASE") { target = Str(tr, i, i + 1); i++; }
        else if (kind is not ("FILELISTONLY" or "HEADERONLY" or "VERIFYONLY" or "LABELONLY"))
            throw new SqlError(102, $"RESTORE {kind} is not handled by this stand-in.");
        if (!At(i).Is("FROM")) throw new SqlError(102, $"Incorrect syntax near '{At(i).Text}'.", 15);
        i++;
        if (!At(i).Is("DISK")) throw new SqlError(3206, "Only backups on DISK are handled by this stand-in.");
        i += 2;
        int e = tr.FindTop(i, b, j => At(j).Is("WITH") || At(j).K == TK.Comma);
        string raw = Str(tr, i, e);
        string path = MapPath(raw);
        bool replace = false;
        var moves = new List<(string logical, string file)>();
        // Of the WITH options, only REPLACE and MOVE are read; NORECOVERY, FILE and STATS are
        // ignored. The database therefore always comes online, whereas SQL Server with NORECOVERY
        // leaves it restoring.
        for (int j = e; j < b; j++)
        {
            if (At(j).Is("REPLACE")) replace = true;
            if (At(j).Is("MOVE"))
            {
                int to = tr.FindTop(j + 1, b, x => At(x).Is("TO"));
                int end = tr.FindTop(to + 1, b, x => At(x).K == TK.Comma);
                moves.Add((Str(tr, j + 1, to), Str(tr, to + 1, end)));
            }
        }
        if (!File.Exists(path)) throw new SqlError(3201, $"Cannot open backup device '{raw}'. Operating system error 2(The system cannot find the file specified.).");
        string text = File.ReadAllText(path);
        if (!text.StartsWith(BackupHeader)) throw new SqlError(3241, $"The media family on device '{raw}' is incorrectly formed. SQL Server cannot process this media family.");
        string srcDb = ScriptDb(text);
        string logical = ScriptLogical(text) ?? srcDb;
        var finish = File.GetLastWriteTime(path);
        switch (kind)
        {
            case "FILELISTONLY":
                {
                    string dataFile = Path.Combine(Program.DataDir, srcDb + ".mdf"), logFile = Path.Combine(Program.DataDir, srcDb + "_log.ldf");
                    // FILELISTONLY returns ten columns with fixed sizes and paths built from
                    // DataDir. SQL Server returns a longer row set taken from the backup itself.
                    SendTable(new[] { "LogicalName", "PhysicalName", "Type", "FileGroupName", "Size", "MaxSize", "FileId", "BackupSizeInBytes", "IsReadOnly", "IsPresent" },
                              new[] { "nvarchar(128)", "nvarchar(260)", "char(1)", "nvarchar(128)", "decimal(20,0)", "decimal(20,0)", "bigint", "bigint", "bit", "bit" },
                              new List<object[]>
                              {
                                  new object[] { logical, dataFile, "D", "PRIMARY", (decimal)text.Length, 35184372080640m, 1L, (long)text.Length, false, true },
                                  new object[] { logical + "_log", logFile, "L", null, 1048576m, 2199023255552m, 2L, 0L, false, true },
                              });
                    return;
                }
            case "HEADERONLY":
                // HEADERONLY returns only some of SQL Server's columns, and the version,
                // compatibility level, collation and recovery model are fixed rather than read
                // from the backup.
                SendTable(new[] { "BackupName", "BackupDescription", "BackupType", "Compressed", "Position", "DeviceType", "UserName", "ServerName", "DatabaseName",
                                  "DatabaseVersion", "DatabaseCreationDate", "BackupSize", "BackupStartDate", "BackupFinishDate", "CompatibilityLevel", "MachineName",
                                  "Collation", "RecoveryModel" },
                          new[] { "nvarchar(128)", "nvarchar(255)", "smallint", "bit", "smallint", "tinyint", "nvarchar(128)", "nvarchar(128)", "nvarchar(128)",
                                  "int", "datetime", "decimal(20,0)", "datetime", "datetime", "tinyint", "nvarchar(128)", "nvarchar(128)", "nvarchar(60)" },
                          new List<object[]> { new object[] { srcDb + "-Full Database Backup", null, (short)1, false, (short)1, (byte)2, Login, Program.HostName, srcDb,
                                  904, finish, (decimal)text.Length, finish, finish, (byte)150, Program.HostName, "Latin1_General_CI_AS", "SIMPLE" } });
                return;
            case "LABELONLY":
                SendTable(new[] { "MediaName", "FamilyCount", "FamilySequenceNumber", "MediaDate" }, new[] { "nvarchar(128)", "int", "int", "datetime" },
                          new List<object[]> { new object[] { null, 1, 1, finish } });
                return;
            case "VERIFYONLY":
                // VERIFYONLY passes whenever the file starts with the header line, and the script
                // body is not checked. SQL Server reads through the backup set.
                Info(3262, "The backup set on file 1 is valid.");
                StmtDone(0, 0, false);
                return;
        }
        string existing = Program.DatabaseName(target);
        if (existing != null && !replace && !string.Equals(existing, srcDb, StringComparison.OrdinalIgnoreCase))
            throw new SqlError(3154, $"The backup set holds a backup of a database other than the existing '{existing}' database.");
        string data = null, log = null;
        foreach (var (lg, file) in moves)
        {
            // A MOVE counts as log or data only by a _log logical name or an .ldf file suffix.
            // Logical names are never checked against the backup, whereas SQL Server rejects a
            // name the backup does not hold.
            if (lg != null && lg.EndsWith("_log", StringComparison.OrdinalIgnoreCase) || (file ?? "").EndsWith(".ldf", StringComparison.OrdinalIgnoreCase)) log = MapPath(file);
            else data = MapPath(file);
        }
        data ??= Path.Combine(Program.DataDir, target + ".mdf");
        log ??= Path.Combine(Program.DataDir, target + "_log.ldf");
        LoadScript(target, text, data, log, logical, true, existing);
        Info(3014, $"RESTORE DATABASE successfully processed {text.Length / 8192 + 1} pages in 0.1 seconds.");
        StmtDone(0, 0, false);
    }

    static string ScriptDb(string text)
    {
        int s = BackupHeader.Length, e = text.IndexOf("]\n", s, StringComparison.Ordinal);
        if (e < 0) e = text.IndexOf(']', s);
        return text.Substring(s, Math.Max(0, e - s)).Replace("]]", "]");
    }

    static string ScriptLogical(string text)
    {
        int p = text.IndexOf("\n-- LOGICAL [", StringComparison.Ordinal);
        if (p < 0 || p > 1000) return null;
        int s = p + 13, e = text.IndexOf("]\n", s, StringComparison.Ordinal);
        return e > s ? text.Substring(s, e - s).Replace("]]", "]") : null;
    }

    /// <summary>Creates the database and runs the backup script in it.</summary>
    void LoadScript(string name, string text, string data, string log, string logical, bool copyToDataFile, string replaces = null)
    {
        string saveDb = Db;
        bool outer = tranCount == 0;
        var saveVars = vars; var saveIns = new HashSet<string>(identityInsert);
        bool saveFmt = fmtOnly, saveBrowse = browse, saveNoCount = noCount;
        var saveW = w; var savePending = pending;
        fmtOnly = false; browse = false; noCount = true;
        try
        {
            if (outer) { Program.Exec(pg, "BEGIN"); tranCount++; }
            if (replaces != null) DropDatabase(replaces, false);
            RegisterDatabase(name, data, log, logical);
            SetDb(name, false);
            restoring = true;
            foreach (var batch in SplitGo(text))
            {
                vars = new(StringComparer.OrdinalIgnoreCase);
                w = new TokenWriter(); pending = null;
                RunBatch(batch);
            }
            restoring = false;
            w = new TokenWriter(); pending = null;
            RebindViews();
            SetDb(saveDb, false);
            if (outer) { tranCount--; Program.Exec(pg, "COMMIT"); }
        }
        catch (Exception ex)
        {
            restoring = false;
            if (outer) { tranCount = 0; try { Program.Exec(pg, "ROLLBACK"); } catch { } }
            try { SetDb(Program.DatabaseName(saveDb) ?? "master", false); } catch { }
            var se = ex as SqlError ?? Program.MapError(ex);
            throw new SqlError(3013, $"RESTORE DATABASE is terminating abnormally. ({se.Message})");
        }
        finally
        {
            restoring = false;
            vars = saveVars; identityInsert.Clear(); identityInsert.UnionWith(saveIns);
            fmtOnly = saveFmt; browse = saveBrowse; noCount = saveNoCount;
            w = saveW; pending = savePending;
            Catalog.Bump();
        }
        try
        {
            if (data != null) { Directory.CreateDirectory(Path.GetDirectoryName(data)!); if (copyToDataFile) File.WriteAllText(data, text, new UTF8Encoding(false)); }
            PlaceholderFiles(name, data, log);
        }
        catch (Exception e2) { Program.Log("restore files: " + e2.Message); }
    }

    /// <summary>Splits a script at lines holding only GO (not inside strings or comments).</summary>
    public static List<string> SplitGo(string text)
    {
        var res = new List<string>();
        var cur = new StringBuilder();
        bool inStr = false, inBr = false, inBlock = false;
        int lineStart = 0;
        for (int i = 0; i <= text.Length; i++)
        {
            if (i == text.Length || text[i] == '\n')
            {
                string line = text.Substring(lineStart, i - lineStart);
                bool startedInside = inStr || inBr || inBlock;
                // scan the line to follow string/comment state
                for (int j = 0; j < line.Length; j++)
                {
                    char c = line[j];
                    if (inBlock) { if (c == '*' && j + 1 < line.Length && line[j + 1] == '/') { inBlock = false; j++; } continue; }
                    if (inStr) { if (c == '\'') { if (j + 1 < line.Length && line[j + 1] == '\'') j++; else inStr = false; } continue; }
                    if (inBr) { if (c == ']') { if (j + 1 < line.Length && line[j + 1] == ']') j++; else inBr = false; } continue; }
                    if (c == '-' && j + 1 < line.Length && line[j + 1] == '-') break;
                    if (c == '/' && j + 1 < line.Length && line[j + 1] == '*') { inBlock = true; j++; continue; }
                    if (c == '\'') inStr = true;
                    else if (c == '[') inBr = true;
                }
                if (!startedInside && line.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase))
                {
                    if (cur.ToString().Trim().Length > 0) res.Add(cur.ToString());
                    cur.Clear();
                }
                else cur.Append(line).Append('\n');
                lineStart = i + 1;
            }
        }
        if (cur.ToString().Trim().Length > 0) res.Add(cur.ToString());
        return res;
    }

    // ================================================================ xp_cmdshell
    void CmdShell(string cmd)
    {
        var on = Scalar("SELECT value_in_use FROM standin.configurations WHERE name = 'xp_cmdshell'");
        if (Convert.ToInt32(on ?? 0) != 1)
            throw new SqlError(15281, "SQL Server blocked access to procedure 'sys.xp_cmdshell' of component 'xp_cmdshell' because this component is turned off as part of the security configuration for this server. A system administrator can enable the use of 'xp_cmdshell' by using sp_configure.");
        var output = new List<object[]>();
        cmd = (cmd ?? "").Trim();
        string verb = cmd.Split(' ', 2)[0].ToLowerInvariant();
        string arg = cmd.Length > verb.Length ? cmd.Substring(verb.Length).Trim() : "";
        string firstArg = arg.StartsWith("\"") ? arg.Substring(1, Math.Max(0, arg.IndexOf('"', 1) - 1)) : arg.Split(' ')[0];
        try
        {
            // Only mkdir/md, del/erase and dir are carried out; every other command prints the
            // not-recognized message. Real xp_cmdshell hands the command to the Windows command
            // shell.
            switch (verb)
            {
                case "mkdir": case "md":
                    {
                        string p = MapPath(firstArg);
                        if (Directory.Exists(p)) output.Add(new object[] { $"A subdirectory or file {firstArg} already exists." });
                        else Directory.CreateDirectory(p);
                        break;
                    }
                case "del": case "erase":
                    {
                        string p = MapPath(firstArg);
                        if (File.Exists(p)) File.Delete(p); else output.Add(new object[] { "Could Not Find " + firstArg });
                        break;
                    }
                case "dir":
                    {
                        string p = firstArg.Replace('\\', '/');
                        string folder = p.Contains('*') || p.Contains('?') ? p.Substring(0, p.LastIndexOf('/') + 1) : p;
                        string pattern = p.Length > folder.Length ? p.Substring(folder.Length) : "*";
                        string dir = MapPath(folder.Length == 0 ? "." : folder);
                        if (!Directory.Exists(dir)) { output.Add(new object[] { "File Not Found" }); break; }
                        output.Add(new object[] { $" Directory of {firstArg}" });
                        output.Add(new object[] { null });
                        long total = 0; int n = 0;
                        // The listing shows files only, with no subdirectory entries, volume lines
                        // or free-space total, unlike the Windows dir command.
                        foreach (var f in new DirectoryInfo(dir).GetFiles(pattern, new EnumerationOptions { MatchCasing = MatchCasing.CaseInsensitive }).OrderBy(x => x.Name))
                        {
                            output.Add(new object[] { f.CreationTime.ToString("MM/dd/yyyy  hh:mm tt", CultureInfo.InvariantCulture) + f.Length.ToString(CultureInfo.InvariantCulture).PadLeft(18) + " " + f.Name });
                            total += f.Length; n++;
                        }
                        output.Add(new object[] { $"{n,16} File(s) {total,14} bytes" });
                        output.Add(new object[] { null });
                        break;
                    }
                default:
                    output.Add(new object[] { $"'{verb}' is not recognized as an internal or external command," });
                    output.Add(new object[] { "operable program or batch file." });
                    break;
            }
        }
        catch (SqlError) { output.Add(new object[] { "The system cannot find the path specified." }); }
        output.Add(new object[] { null });
        SendTable(new[] { "output" }, new[] { "nvarchar(255)" }, output);
    }
}
