// SQL Server stand-in: the statements of a batch: SELECT (also INTO and @var =), DML, CREATE/ALTER/
// DROP TABLE/VIEW/INDEX, SET options, DECLARE, transactions, EXEC of the procedures the program
// calls, USE, and the database statements (in Databases.cs).
using System.Globalization;
using System.Text;
using Npgsql;

namespace SqlServerStandIn;

sealed partial class Session
{
    bool restoring;          // running a backup script: views that do not bind yet are kept for later

    void Simple(int a, int b)
    {
        var k = T[a];
        string u = k.V.ToUpperInvariant();
        if (k.K == TK.LP || u == "SELECT" || u == "WITH") { SelectStmt(a, b); return; }
        if (k.K != TK.Word) throw new SqlError(102, $"Incorrect syntax near '{k.Text}'.", 15);
        switch (u)
        {
            case "INSERT": case "UPDATE": case "DELETE": Dml(a, b); return;
            case "CREATE": Create(a, b); return;
            case "ALTER": Alter(a, b); return;
            case "DROP": Drop(a, b); return;
            case "TRUNCATE": Truncate(a, b); return;
            case "USE":
                {
                    string name = At(a + 1).V;
                    string real = Program.DatabaseName(name) ?? throw new SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
                    SetDb(real, true);
                    return;
                }
            case "SET": SetStmt(a, b); return;
            case "DECLARE": Declare(a, b); return;
            case "BEGIN": BeginTran(); StmtDone(0, 0, false); return;
            case "COMMIT": Commit(); StmtDone(0, 0, false); return;
            case "ROLLBACK":
                {
                    int i = a + 1;
                    if (At(i).Is("TRAN") || At(i).Is("TRANSACTION") || At(i).Is("WORK")) i++;
                    if (i < b && (At(i).Ident || At(i).K == TK.Var) && savepoints.Contains((At(i).K == TK.Var ? VarValue(At(i).V) : At(i).V)?.ToLowerInvariant() ?? ""))
                        RollbackTo(At(i).K == TK.Var ? VarValue(At(i).V) : At(i).V);
                    else Rollback();
                    StmtDone(0, 0, false);
                    return;
                }
            case "SAVE":
                {
                    int i = a + 1;
                    if (At(i).Is("TRAN") || At(i).Is("TRANSACTION")) i++;
                    SaveTran(At(i).K == TK.Var ? VarValue(At(i).V) : At(i).V);
                    return;
                }
            case "EXEC": case "EXECUTE": ExecStmt(a, b); return;
            case "DBCC": Dbcc(a, b); return;
            // These statements only end the statement here. WAITFOR returns at once instead of
            // pausing as in SQL Server. GRANT, REVOKE and KILL change no permission or session. GO
            // is accepted, whereas SQL Server itself reports a syntax error for it, since GO is
            // only a batch separator of client tools.
            case "CHECKPOINT": case "KILL": case "GRANT": case "REVOKE": case "WAITFOR": case "GO": StmtDone(0, 0, false); return;
            case "RECONFIGURE": Program.Exec(pg, "UPDATE standin.configurations SET value_in_use = value"); StmtDone(0, 0, false); return;
            case "BACKUP": Backup(a, b); return;
            case "RESTORE": Restore(a, b); return;
            case "PRINT":
                {
                    var tr = new Translator(T, this);
                    Info(0, Convert.ToString(Eval(tr.Expr(a + 1, b)), CultureInfo.InvariantCulture) ?? "");
                    return;
                }
            case "RAISERROR":
                {
                    var tr = new Translator(T, this);
                    int m = tr.Match(a + 1);
                    var args = tr.Split(a + 2, m);
                    string msg = Convert.ToString(Eval(tr.Expr(args[0].a, args[0].b)), CultureInfo.InvariantCulture) ?? "";
                    // A missing severity counts as 16 here, while SQL Server requires both a
                    // severity and a state after the message. The state and any further arguments
                    // are ignored, so printf-style markers such as %d or %s stay in the text as
                    // written instead of being filled in.
                    int sev = args.Count > 1 ? Convert.ToInt32(Eval(tr.Expr(args[1].a, args[1].b))) : 16;
                    if (sev <= 10) { Info(50000, msg); return; }
                    // Severity is capped at 18 and the error number is always 50000. SQL Server
                    // also accepts severities 19 to 25 (with WITH LOG), and a numeric first
                    // argument there names a message in sys.messages rather than being sent as
                    // text.
                    throw new SqlError(50000, msg, (byte)Math.Min(sev, 18));
                }
            case "RETURN": throw new ReturnSignal();
        }
        throw new SqlError(102, $"Incorrect syntax near '{k.Text}'.", 15);
    }

    string VarValue(string name) => vars.TryGetValue(name, out var v) ? Convert.ToString(v.Value, CultureInfo.InvariantCulture) : throw new SqlError(137, $"Must declare the scalar variable \"{name}\".", 15);

    // ================================================================ SELECT
    void SelectStmt(int a, int b)
    {
        var tr = new Translator(T, this);
        // SELECT @v = expr, ...
        if (T[a].Is("SELECT"))
        {
            int i = a + 1;
            if (At(i).Is("TOP")) { i++; i = At(i).K == TK.LP ? tr.Match(i) + 1 : i + 1; }
            if (At(i).K == TK.Var && At(i + 1).IsOp("=") && !At(i).V.StartsWith("@@")) { AssignSelect(tr, a, b); return; }
        }
        string sql = tr.Query(a, b, out var into);
        if (into.b > into.a) { SelectInto(tr, sql, into); return; }
        var r = Pg(sql, fmtOnly);
        // Without ORDER BY SQL Server reads a table along its clustered primary key (every table of
        // the program has one, the temporary ones too), PostgreSQL in its heap order, where an
        // updated row moves to the end: a loop that updates its rows and reads them again (as
        // Recordset.Update does) met a row twice and never the next one.
        if (tr.FindTop(a, b, j => At(j).Is("ORDER") && At(j + 1).Is("BY")) >= b) KeyOrder(r);
        SendRows(r, tr);
    }

    void AssignSelect(Translator tr, int a, int b)
    {
        int listStart = a + 1;
        var names = new List<string>();
        // rewrite "@v = expr" items to "expr AS __vN" by translating the pieces
        int fromAt = tr.FindTop(listStart, b, j => At(j).Is("FROM") || At(j).Is("WHERE") || At(j).Is("ORDER") || At(j).Is("GROUP"));
        var items = tr.Split(listStart, fromAt);
        var sb = new StringBuilder("SELECT ");
        int n = 0;
        foreach (var (x, y) in items)
        {
            if (At(x).K != TK.Var || !At(x + 1).IsOp("=")) throw new SqlError(141, "A SELECT statement that assigns a value to a variable must not be combined with data-retrieval operations.", 15);
            names.Add(At(x).V);
            if (n > 0) sb.Append(", ");
            sb.Append(tr.Expr(x + 2, y)).Append(" AS ").Append(Catalog.Q("__v" + n));
            n++;
        }
        string rest = "";
        if (fromAt < b)
        {
            var sub = tr.Query(a, b);   // reuse the clause translation: take everything after the select list
            int p = sub.IndexOf(" FROM ", StringComparison.Ordinal);
            if (p < 0) p = sub.IndexOf(" WHERE ", StringComparison.Ordinal);
            rest = p >= 0 ? sub.Substring(p) : "";
        }
        var r = Pg(sb + rest);
        if (r.Rows.Count > 0)
        {
            var row = r.Rows[^1];
            for (int k = 0; k < names.Count; k++)
            {
                if (!vars.TryGetValue(names[k], out var v)) throw new SqlError(137, $"Must declare the scalar variable \"{names[k]}\".", 15);
                v.Value = row[k] is DBNull ? null : row[k];
            }
        }
        rowCount = r.Rows.Count;
    }

    void SelectInto(Translator tr, string sql, (int a, int b) into)
    {
        int i = into.a;
        var o = tr.ObjAt(ref i);
        var shape = Pg(sql, true);
        var cols = Describe(shape, tr, out _);
        if (fmtOnly) return;
        var r = Pg("CREATE " + (o.Temp ? "TEMP " : "") + "TABLE " + o.Sql + " AS " + sql);
        var sb = new StringBuilder();
        sb.Append($"COMMENT ON TABLE {o.Sql} IS {Catalog.Lit(o.Name)};");
        for (int k = 0; k < cols.Count; k++)
        {
            var f = shape.Fields[k];
            var c = cols[k];
            sb.Append($"COMMENT ON COLUMN {o.Sql}.{Catalog.Q(f.Name)} IS {Catalog.Lit(Catalog.Comment(c.Name, c.Open ? null : c.Type))};");
            if (c.Identity)
            {
                sb.Append($"ALTER TABLE {o.Sql} ALTER COLUMN {Catalog.Q(f.Name)} SET NOT NULL;");
                sb.Append($"ALTER TABLE {o.Sql} ALTER COLUMN {Catalog.Q(f.Name)} ADD GENERATED BY DEFAULT AS IDENTITY;");
                sb.Append($"SELECT setval(pg_get_serial_sequence({Catalog.Lit(o.Sql)}, {Catalog.Lit(f.Name)}), coalesce(max({Catalog.Q(f.Name)}), 0) + 1, false) FROM {o.Sql};");
            }
        }
        Pg(sb.ToString());
        Catalog.Bump();
        rowCount = r.Affected;
        StmtDone(0xC1, r.Affected, true);
    }

    // ================================================================ DML
    void Dml(int a, int b)
    {
        var tr = new Translator(T, this);
        string u = T[a].V.ToUpperInvariant();
        string sql = u == "INSERT" ? tr.Insert(a, b) : u == "UPDATE" ? tr.Update(a, b) : tr.Delete(a, b);
        int cmd = u == "INSERT" ? 0xC3 : u == "UPDATE" ? 0xC5 : 0xC4;
        if (fmtOnly) return;
        var tg = tr.Target;
        PgResult r;
        if (tranCount > 0 && !restoring && !rebinding && !tg.Temp && string.Equals(tg.Name, "Lock", StringComparison.OrdinalIgnoreCase) && (tg.Schema == null || tg.Schema == DbSchema))
        {
            // Lock rows are seen by every session at once (the program reads them WITH (NOLOCK)):
            // they are written outside this transaction and taken away again if it rolls back.
            if (u == "INSERT")
            {
                r = Pg(sql + " RETURNING ctid::text", false, Side());
                foreach (var row in r.Rows) lockUndo.Add((Catalog.Q(DbSchema), (string)row[0]));
                r.Affected = r.Rows.Count;
            }
            else r = Pg(sql, false, Side());
        }
        else r = Pg(sql);
        if (u == "INSERT" && identityInsert.Contains(tg.Sql)) SyncIdentity(tg.Sql);
        rowCount = r.Affected;
        StmtDone(cmd, r.Affected, true);
    }

    void SyncIdentity(string table)
    {
        var col = Scalar($"SELECT a.attname FROM pg_attribute a WHERE a.attrelid = {Catalog.Lit(table)}::regclass AND a.attidentity <> '' LIMIT 1") as string;
        if (col == null) return;
        Pg($"SELECT setval(pg_get_serial_sequence({Catalog.Lit(table)}, {Catalog.Lit(col)}), greatest(coalesce(max({Catalog.Q(col)}), 0), 1), max({Catalog.Q(col)}) IS NOT NULL) FROM {table}");
    }

    // ================================================================ SET / DECLARE
    void SetStmt(int a, int b)
    {
        var tr = new Translator(T, this);
        var k = At(a + 1);
        if (k.K == TK.Var)
        {
            if (!vars.TryGetValue(k.V, out var v)) throw new SqlError(137, $"Must declare the scalar variable \"{k.V}\".", 15);
            string op = At(a + 2).Text;
            string e = tr.Expr(a + 3, b);
            if (op == "+=") e = VarSql(k.V) + " + " + e;
            else if (op == "-=") e = VarSql(k.V) + " - " + e;
            v.Value = EvalAs(e, v.Type);
            return;
        }
        string opt = k.V.ToUpperInvariant();
        bool on = At(b - 1).Is("ON");
        switch (opt)
        {
            case "NOCOUNT": noCount = on; return;
            case "FMTONLY": fmtOnly = on; return;
            case "NO_BROWSETABLE": browse = on; return;
            case "IDENTITY_INSERT":
                {
                    int i = a + 2;
                    var o = tr.ObjAt(ref i);
                    // Several tables may have IDENTITY_INSERT ON at once here. SQL Server allows
                    // it for only one table per session and raises an error when it is set for a
                    // second one.
                    if (on) identityInsert.Add(o.Sql);
                    else { identityInsert.Remove(o.Sql); if (!fmtOnly) SyncIdentity(o.Sql); }
                    return;
                }
            case "DATEFORMAT":
                {
                    string f = At(a + 2).V.ToUpperInvariant();
                    // Only the first letter of the format is read, so ydm is taken as YMD, myd as
                    // MDY and dym as DMY. SQL Server keeps all six orders distinct.
                    Program.Exec(pg, "SET DateStyle = 'ISO, " + (f.StartsWith("D") ? "DMY" : f.StartsWith("Y") ? "YMD" : "MDY") + "'");
                    return;
                }
        }
        // other options (ANSI_*, QUOTED_IDENTIFIER, ARITHABORT, XACT_ABORT, TRANSACTION ISOLATION LEVEL, LANGUAGE, ...) are accepted
    }

    object EvalAs(string expr, SqlType ty)
    {
        var v = Eval(ty == null ? expr : Translator.CastTo(expr, ty));
        return v is DBNull ? null : v;
    }

    void Declare(int a, int b)
    {
        var tr = new Translator(T, this);
        foreach (var (x, y) in tr.Split(a + 1, b))
        {
            if (At(x).K != TK.Var) throw new SqlError(102, $"Incorrect syntax near '{At(x).Text}'.", 15);
            int i = x + 1;
            if (At(i).Is("AS")) i++;
            if (At(i).Is("TABLE") || At(i).Is("CURSOR")) throw new SqlError(102, "Table variables and cursors are not handled by this stand-in.", 15);
            var ty = tr.TypeAt(ref i);
            var v = new Var { Type = ty };
            if (i < y && At(i).IsOp("=")) v.Value = EvalAs(tr.Expr(i + 1, y), ty);
            vars[At(x).V] = v;
        }
    }

    // ================================================================ EXEC
    void ExecStmt(int a, int b)
    {
        var tr = new Translator(T, this);
        int i = a + 1;
        if (At(i).K == TK.LP)
        {
            int m = tr.Match(i);
            string text = Convert.ToString(Eval(tr.Expr(i + 1, m)), CultureInfo.InvariantCulture) ?? "";
            var save = vars;
            vars = new(StringComparer.OrdinalIgnoreCase);
            bool f = fmtOnly, br = browse, nc = noCount;
            try { RunBatch(text); } finally { vars = save; fmtOnly = f; browse = br; noCount = nc; }
            return;
        }
        // The target variable is skipped and never assigned. In SQL Server it receives the
        // procedure's return code; here it keeps whatever value it had before.
        if (At(i).K == TK.Var && At(i + 1).IsOp("=")) i += 2;   // EXEC @ret = proc
        var parts = tr.NameParts(ref i);
        string proc = parts[^1].ToLowerInvariant();
        var args = new List<(string, object)>();
        foreach (var (x, y) in tr.Split(i, b))
        {
            int p = x;
            string name = null;
            if (At(p).K == TK.Var && At(p + 1).IsOp("=")) { name = At(p).V; p += 2; }
            int e = y;
            // The OUTPUT keyword is dropped and only the argument's value is passed in. Nothing is
            // written back to the caller's variable afterwards, unlike SQL Server, which copies
            // output parameter values back, sp_executesql outputs included.
            if (At(e - 1).Is("OUTPUT") || At(e - 1).Is("OUT")) e--;
            object val;
            if (At(p).Is("DEFAULT") && e == p + 1) val = null;
            else if (At(p).K == TK.Str && e == p + 1) val = At(p).V;
            else if (At(p).K == TK.Word && e == p + 1 && !At(p).Is("NULL")) val = At(p).V;
            else if (At(p).K == TK.Var && e == p + 1 && !At(p).V.StartsWith("@@") && vars.TryGetValue(At(p).V, out var pv)) val = pv.Value;
            else if (At(p).K == TK.Num && e == p + 1 && int.TryParse(At(p).V, out int iv)) val = iv;
            else { var r = Eval(tr.Expr(p, e)); val = r is DBNull ? null : r; }
            args.Add((name, val));
        }
        CallProc(proc, args);
    }

    static object Arg(List<(string name, object val)> args, int pos, string name)
    {
        foreach (var x in args) if (x.name != null && string.Equals(x.name.TrimStart('@'), name, StringComparison.OrdinalIgnoreCase)) return x.val;
        int k = 0;
        foreach (var x in args)
        {
            if (x.name != null) continue;
            if (k == pos) return x.val;
            k++;
        }
        return null;
    }

    void CallProc(string proc, List<(string name, object val)> args)
    {
        switch (proc)
        {
            case "sp_executesql":
                {
                    string text = Arg(args, 0, "stmt") as string ?? "";
                    string decl = Arg(args, 1, "params") as string;
                    var v = new Dictionary<string, Var>(StringComparer.OrdinalIgnoreCase);
                    int k = 0;
                    foreach (var x in args.Skip(2)) { v[x.name ?? DeclaredName(decl, k)] = new Var { Value = x.val }; k++; }
                    if (decl != null) DeclareMissing(decl, v);
                    var save = vars; vars = v;
                    bool f = fmtOnly, br = browse, nc = noCount;
                    try { RunBatch(text); } finally { vars = save; fmtOnly = f; browse = br; noCount = nc; }
                    return;
                }
            case "sp_detach_db": DetachDb(Convert.ToString(Arg(args, 0, "dbname"))); return;
            case "sp_configure": Configure(Arg(args, 0, "configname") as string, Arg(args, 1, "configvalue")); return;
            case "xp_cmdshell": CmdShell(Convert.ToString(Arg(args, 0, "command_string"))); return;
            case "sp_columns_managed": ColumnsManaged(args); return;
            case "sp_indexcolumns_managed": IndexColumnsManaged(args); return;
            case "sp_fulltext_database": case "sp_dboption": case "sp_updatestats": case "sp_addlogin": case "sp_adduser":
            case "sp_changedbowner": case "sp_grantdbaccess": case "sp_addrolemember": case "sp_reset_connection":
                StmtDone(0, 0, false); return;
            case "sp_rename": Rename(Convert.ToString(Arg(args, 0, "objname")), Convert.ToString(Arg(args, 1, "newname")), Arg(args, 2, "objtype") as string); return;
        }
        throw new SqlError(2812, $"Could not find stored procedure '{proc}'.");
    }

    void Configure(string name, object value)
    {
        if (name == null)
        {
            var r = Pg("SELECT name AS \"name\", minimum AS \"minimum\", maximum AS \"maximum\", value AS \"config_value\", value_in_use AS \"run_value\" FROM standin.configurations ORDER BY name");
            SendRows(r, null);
            return;
        }
        var old = Scalar($"SELECT value FROM standin.configurations WHERE lower(name) = lower({Catalog.Lit(name)})");
        if (old == null) throw new SqlError(15123, $"The configuration option '{name}' does not exist, or it may be an advanced option.");
        if (value != null)
        {
            // The new value is stored without checking it against the option's minimum and
            // maximum. SQL Server rejects a value outside that range.
            Program.Exec(pg, $"UPDATE standin.configurations SET value = {Convert.ToInt32(value)} WHERE lower(name) = lower({Catalog.Lit(name)})");
            Info(15457, $"Configuration option '{name}' changed from {old} to {Convert.ToInt32(value)}. Run the RECONFIGURE statement to install.");
        }
        StmtDone(0, 0, false);
    }

    void ColumnsManaged(List<(string name, object val)> args)
    {
        string cat = Arg(args, 0, "Catalog") as string, table = Arg(args, 2, "Table") as string, column = Arg(args, 3, "Column") as string;
        string sql = "SELECT * FROM standin_is.columns WHERE true";
        if (cat != null && !string.Equals(cat, Db, StringComparison.OrdinalIgnoreCase)) sql += " AND false";
        if (table != null) sql += " AND table_name = " + Catalog.Lit(table);
        if (column != null) sql += " AND column_name = " + Catalog.Lit(column);
        SendRows(Pg(sql + " ORDER BY table_name, ordinal_position"), null);
    }

    void IndexColumnsManaged(List<(string name, object val)> args)
    {
        string cat = Arg(args, 0, "Catalog") as string, table = Arg(args, 2, "Table") as string,
               cons = Arg(args, 3, "ConstraintName") as string, column = Arg(args, 4, "Column") as string;
        string sql = $@"SELECT * FROM (SELECT standin.db_name() AS constraint_catalog, 'dbo'::standin.citext AS constraint_schema,
              coalesce(nullif(obj_description(ic.oid, 'pg_class'), ''), CASE WHEN x.indisprimary THEN 'PK__' || standin.objname(t.oid) ELSE ic.relname END)::standin.citext AS constraint_name,
              standin.db_name() AS table_catalog, 'dbo'::standin.citext AS table_schema, standin.objname(t.oid)::standin.citext AS table_name,
              standin.colname(t.oid, k.attnum)::standin.citext AS column_name, k.n::int AS ordinal_position, 56::smallint AS keytype,
              coalesce(nullif(obj_description(ic.oid, 'pg_class'), ''), CASE WHEN x.indisprimary THEN 'PK__' || standin.objname(t.oid) ELSE ic.relname END)::standin.citext AS index_name
            FROM pg_index x JOIN pg_class ic ON ic.oid = x.indexrelid JOIN pg_class t ON t.oid = x.indrelid
            CROSS JOIN LATERAL unnest(x.indkey::int2[]) WITH ORDINALITY AS k(attnum, n)
            WHERE t.relnamespace = (SELECT oid FROM pg_namespace WHERE nspname = current_schema()) AND t.relkind IN ('r','p')) q WHERE true";
        if (cat != null && !string.Equals(cat, Db, StringComparison.OrdinalIgnoreCase)) sql += " AND false";
        if (table != null) sql += " AND table_name = " + Catalog.Lit(table);
        if (cons != null) sql += " AND constraint_name = " + Catalog.Lit(cons);
        if (column != null) sql += " AND column_name = " + Catalog.Lit(column);
        var r = Pg(sql + " ORDER BY table_name, index_name, ordinal_position");
        string[] names = { "constraint_catalog", "constraint_schema", "constraint_name", "table_catalog", "table_schema", "table_name", "column_name", "ordinal_position", "KeyType", "index_name" };
        string[] types = { "nvarchar(128)", "nvarchar(128)", "nvarchar(128)", "nvarchar(128)", "nvarchar(128)", "nvarchar(128)", "nvarchar(128)", "int", "tinyint", "nvarchar(128)" };
        SendTable(names, types, r.Rows);
    }

    /// <summary>Sends rows built by the stand-in itself.</summary>
    void SendTable(string[] names, string[] types, List<object[]> rows)
    {
        var cols = names.Select((n, i) => new OutCol { Name = n, Type = SqlType.Parse(types[i]), Nullable = true }).ToList();
        Flush(true);
        w.ColMetadata(cols);
        if (browse) { w.TabName(new List<string>()); w.ColInfo(cols); }
        if (!fmtOnly) foreach (var r in rows) w.Row(cols, r);
        rowCount = fmtOnly ? 0 : rows.Count;
        StmtDone(0xC1, rowCount, true);
    }

    void Rename(string obj, string newName, string type)
    {
        var p = obj.Split('.').Select(x => x.Trim('[', ']')).ToList();
        if (string.Equals(type, "COLUMN", StringComparison.OrdinalIgnoreCase))
        {
            string table = Catalog.Q(p[^2]), col = p[^1];
            Pg($"ALTER TABLE {table} RENAME COLUMN {Catalog.Q(col)} TO {Catalog.Q(newName)}");
            var decl = Scalar($"SELECT split_part(col_description({Catalog.Lit(table)}::regclass, attnum), E'\\t', 2) FROM pg_attribute WHERE attrelid = {Catalog.Lit(table)}::regclass AND attname = {Catalog.Lit(newName.ToLowerInvariant())}") as string;
            Pg($"COMMENT ON COLUMN {table}.{Catalog.Q(newName)} IS {Catalog.Lit(string.IsNullOrEmpty(decl) ? newName : newName + "\t" + decl)}");
        }
        else
        {
            Pg($"ALTER TABLE {Catalog.Q(p[^1])} RENAME TO {Catalog.Q(newName)}");
            // No message is sent after a rename. SQL Server's sp_rename sends a caution that
            // changing an object name could break scripts and stored procedures.
            Pg($"COMMENT ON TABLE {Catalog.Q(newName)} IS {Catalog.Lit(newName)}");
        }
        Catalog.Bump();
        StmtDone(0, 0, false);
    }

    void Dbcc(int a, int b)
    {
        string what = At(a + 1).V.ToUpperInvariant();
        if (what == "CHECKIDENT")
        {
            var tr = new Translator(T, this);
            int m = tr.Match(a + 2);
            var args = tr.Split(a + 3, m);
            string table = Convert.ToString(Eval(tr.Expr(args[0].a, args[0].b)));
            int i0 = 0;
            var o = tr.ObjRef(new Translator(Lexer.Lex(table), this).NameParts(ref i0));
            if (args.Count >= 3 && At(args[1].a).Is("RESEED"))
            {
                var n = Eval(tr.Expr(args[2].a, args[2].b));
                var col = Scalar($"SELECT a.attname FROM pg_attribute a WHERE a.attrelid = {Catalog.Lit(o.Sql)}::regclass AND a.attidentity <> '' LIMIT 1") as string;
                // The next identity value is always n + 1, whatever the column's increment. SQL
                // Server uses n plus the increment, or n itself on a table that has had no rows
                // since it was created or truncated. CHECKIDENT without RESEED also reports
                // nothing here.
                if (col != null) Pg($"SELECT setval(pg_get_serial_sequence({Catalog.Lit(o.Sql)}, {Catalog.Lit(col)}), {Convert.ToInt64(n) + 1}, false)");
            }
        }
        StmtDone(0, 0, false);
    }

    // ================================================================ DDL
    void Create(int a, int b)
    {
        int i = a + 1;
        if (At(i).Is("TABLE")) { CreateTable(a, b); return; }
        if (At(i).Is("VIEW")) { CreateView(a, b, false); return; }
        if (At(i).Is("DATABASE")) { CreateDatabase(a, b); return; }
        if (At(i).Is("UNIQUE") || At(i).Is("CLUSTERED") || At(i).Is("NONCLUSTERED") || At(i).Is("INDEX")) { CreateIndex(a, b); return; }
        if (At(i).Is("SCHEMA") || At(i).Is("STATISTICS")) { StmtDone(0, 0, false); return; }
        throw new SqlError(102, $"CREATE {At(i).Text} is not handled by this stand-in.");
    }

    void Alter(int a, int b)
    {
        int i = a + 1;
        if (At(i).Is("TABLE")) { AlterTable(a, b); return; }
        if (At(i).Is("VIEW")) { CreateView(a, b, true); return; }
        if (At(i).Is("DATABASE")) { AlterDatabase(a, b); return; }
        // ALTER INDEX, ALTER LOGIN and ALTER AUTHORIZATION are accepted and have no effect here.
        if (At(i).Is("INDEX") || At(i).Is("LOGIN") || At(i).Is("AUTHORIZATION")) { StmtDone(0, 0, false); return; }
        throw new SqlError(102, $"ALTER {At(i).Text} is not handled by this stand-in.");
    }

    void Drop(int a, int b)
    {
        int i = a + 1;
        string what = At(i).V.ToUpperInvariant();
        i++;
        bool ifExists = false;
        if (At(i).Is("IF") && At(i + 1).Is("EXISTS")) { ifExists = true; i += 2; }
        var tr = new Translator(T, this);
        switch (what)
        {
            case "TABLE":
                foreach (var (x, y) in tr.Split(i, b))
                {
                    int j = x;
                    var o = tr.ObjAt(ref j);
                    if (Kind(o.Sql) != 'r')
                    {
                        if (ifExists) continue;
                        throw new SqlError(3701, $"Cannot drop the table '{o.Name}', because it does not exist or you do not have permission.", 11);
                    }
                    // CASCADE also removes the PostgreSQL views over the table, while SQL Server
                    // leaves non-schema-bound views in place. Their rows in standin.views stay, so
                    // RebindViews can create them again once a table they read exists.
                    Pg($"DROP TABLE {o.Sql} CASCADE");
                    identityInsert.Remove(o.Sql);
                    Catalog.Bump();
                }
                StmtDone(0, 0, false);
                return;
            case "VIEW":
                foreach (var (x, y) in tr.Split(i, b))
                {
                    int j = x;
                    var o = tr.ObjAt(ref j);
                    string schema = o.Schema ?? DbSchema;
                    var reg = Scalar($"SELECT id FROM standin.views WHERE db = {Catalog.Lit(schema)} AND name = {Catalog.Lit(o.Name.ToLowerInvariant())}");
                    bool inPg = Kind(o.Sql) == 'v';
                    if (reg is null && !inPg)
                    {
                        if (ifExists) continue;
                        throw new SqlError(3701, $"Cannot drop the view '{o.Name}', because it does not exist or you do not have permission.", 11);
                    }
                    Pg($"DELETE FROM standin.views WHERE db = {Catalog.Lit(schema)} AND name = {Catalog.Lit(o.Name.ToLowerInvariant())}");
                    if (inPg) Pg($"DROP VIEW {o.Sql} CASCADE");
                    Catalog.Bump();
                }
                StmtDone(0, 0, false);
                return;
            case "INDEX":
                foreach (var (x, y) in tr.Split(i, b))
                {
                    int j = x;
                    var p = tr.NameParts(ref j);
                    ObjInfo table;
                    string idx;
                    if (At(j).Is("ON")) { j++; idx = p[^1]; table = tr.ObjAt(ref j); }
                    else { idx = p[^1]; table = tr.ObjRef(p.GetRange(0, p.Count - 1)); }
                    var pgIdx = FindIndex(table, idx);
                    if (pgIdx == null)
                    {
                        if (ifExists) continue;
                        throw new SqlError(3701, $"Cannot drop the index '{table.Name}.{idx}', because it does not exist or you do not have permission.", 11);
                    }
                    Pg($"DROP INDEX {pgIdx}");
                    Catalog.Bump();
                }
                StmtDone(0, 0, false);
                return;
            case "DATABASE":
                foreach (var (x, y) in tr.Split(i, b))
                {
                    string name = At(x).V;
                    if (Program.DatabaseName(name) == null)
                    {
                        if (ifExists) continue;
                        throw new SqlError(3701, $"Cannot drop the database '{name}', because it does not exist or you do not have permission.", 11);
                    }
                    DropDatabase(name, true);
                }
                StmtDone(0, 0, false);
                return;
        }
        throw new SqlError(102, $"DROP {what} is not handled by this stand-in.");
    }

    char Kind(string sql)
    {
        var k = Scalar($"SELECT c.relkind::text FROM pg_class c WHERE c.oid = to_regclass({Catalog.Lit(sql)})");
        return k is char ch ? ch : k is string s && s.Length > 0 ? s[0] : '\0';
    }

    string FindIndex(ObjInfo table, string idx)
    {
        return Scalar($@"SELECT quote_ident(n.nspname) || '.' || quote_ident(ic.relname) FROM pg_index x JOIN pg_class ic ON ic.oid = x.indexrelid
             JOIN pg_namespace n ON n.oid = ic.relnamespace WHERE x.indrelid = to_regclass({Catalog.Lit(table.Sql)})
             AND (lower(obj_description(ic.oid, 'pg_class')) = lower({Catalog.Lit(idx)}) OR ic.relname = {Catalog.Lit(IndexName(table.Name, idx))} OR ic.relname = {Catalog.Lit(idx.ToLowerInvariant())})
             LIMIT 1") as string;
    }

    static string IndexName(string table, string idx)
    {
        string n = (table + "$" + idx).ToLowerInvariant();
        if (Encoding.UTF8.GetByteCount(n) <= 63) return n;
        var h = Convert.ToHexString(System.Security.Cryptography.MD5.HashData(Encoding.UTF8.GetBytes(n))).ToLowerInvariant();
        return n.Substring(0, Math.Min(n.Length, 40)) + "$" + h.Substring(0, 16);
    }

    void Truncate(int a, int b)
    {
        var tr = new Translator(T, this);
        int i = a + 1;
        if (At(i).Is("TABLE")) i++;
        var o = tr.ObjAt(ref i);
        if (fmtOnly) return;
        Pg($"TRUNCATE TABLE {o.Sql} RESTART IDENTITY");
        StmtDone(0, 0, false);
    }

    /// <summary>One column definition of CREATE TABLE / ALTER TABLE ADD.</summary>
    (string sql, string comment, bool pk) ColumnDef(Translator tr, int x, int y)
    {
        string name = At(x).V;
        tr.Typed.TryAdd(name, name);
        int i = x + 1;
        var ty = tr.TypeAt(ref i);
        var sb = new StringBuilder(Catalog.Q(name) + " " + ty.PgType());
        bool notNull = false, pk = false, unique = false;
        string ident = "", def = "", defText = null;
        while (i < y)
        {
            var k = At(i);
            if (k.Is("IDENTITY"))
            {
                i++;
                string seed = "1", inc = "1";
                if (At(i).K == TK.LP)
                {
                    int m = tr.Match(i);
                    var ps = tr.Split(i + 1, m);
                    if (ps.Count >= 1) seed = tr.Raw(ps[0].a, ps[0].b);
                    if (ps.Count >= 2) inc = tr.Raw(ps[1].a, ps[1].b);
                    i = m + 1;
                }
                // The column is GENERATED BY DEFAULT, so an INSERT that gives an explicit identity
                // value succeeds even with IDENTITY_INSERT off. SQL Server rejects such an insert
                // in that case.
                ident = $" GENERATED BY DEFAULT AS IDENTITY (START WITH {seed} INCREMENT BY {inc})";
                notNull = true;
            }
            else if (k.Is("NOT") && At(i + 1).Is("NULL")) { notNull = true; i += 2; }
            else if (k.Is("NULL")) i++;
            else if (k.Is("CONSTRAINT")) i += 2;
            else if (k.Is("PRIMARY") && At(i + 1).Is("KEY")) { pk = true; notNull = true; i += 2; }
            else if (k.Is("UNIQUE")) { unique = true; i++; }
            else if (k.Is("CLUSTERED") || k.Is("NONCLUSTERED") || k.Is("ROWGUIDCOL") || k.Is("SPARSE") || k.Is("FILESTREAM")) i++;
            else if (k.Is("COLLATE")) i += 2;
            else if (k.Is("DEFAULT"))
            {
                int e = tr.FindTop(i + 1, y, j => At(j).Is("NOT") || At(j).Is("NULL") || At(j).Is("PRIMARY") || At(j).Is("UNIQUE") || At(j).Is("CONSTRAINT") || At(j).Is("CHECK") || At(j).Is("REFERENCES") || At(j).Is("IDENTITY"));
                def = " DEFAULT " + tr.Expr(i + 1, e);
                defText = tr.Raw(i + 1, e);
                i = e;
            }
            else if (k.Is("CHECK")) { i = tr.Match(i + 1) + 1; }
            else if (k.Is("REFERENCES") || k.Is("FOREIGN"))
            {
                i = tr.FindTop(i + 1, y, j => At(j).Is("NOT") || At(j).Is("NULL") || At(j).Is("DEFAULT") || At(j).Is("CONSTRAINT") || At(j).Is("PRIMARY") || At(j).Is("UNIQUE"));
            }
            else if (k.Is("WITH") && At(i + 1).K == TK.LP) i = tr.Match(i + 1) + 1;
            else if (k.Is("ON")) i += 2;
            else throw new SqlError(102, $"Incorrect syntax near '{k.Text}'.", 15);
        }
        sb.Append(ident).Append(notNull ? " NOT NULL" : "").Append(def).Append(pk ? " PRIMARY KEY" : "").Append(unique ? " UNIQUE" : "");
        return (sb.ToString(), Catalog.Comment(name, ty) + (defText != null ? "\t" + defText.Replace("\t", " ") : ""), pk);
    }

    /// <summary>A table constraint: PRIMARY KEY / UNIQUE are kept, foreign keys and checks are left out.</summary>
    (string sql, string pgName, string name) TableConstraint(Translator tr, ObjInfo table, int x, int y)
    {
        int i = x;
        string name = null;
        if (At(i).Is("CONSTRAINT")) { name = At(i + 1).V; i += 2; }
        bool pk = At(i).Is("PRIMARY");
        if (!(pk || At(i).Is("UNIQUE"))) return (null, null, null);
        i += pk ? 2 : 1;
        if (At(i).Is("CLUSTERED") || At(i).Is("NONCLUSTERED")) i++;
        int m = tr.Match(i);
        var cols = tr.Split(i + 1, m).Select(c => Catalog.Q(At(c.a).V)).ToList();
        string n = name ?? (pk ? "PK__" + table.Name : "UQ__" + table.Name + "__" + Program.NextId());
        string pgName = pk ? (name ?? n).ToLowerInvariant() : IndexName(table.Name, n);
        if (Encoding.UTF8.GetByteCount(pgName) > 63) pgName = IndexName(table.Name, n);
        return ($"CONSTRAINT {Catalog.Q(pgName)} {(pk ? "PRIMARY KEY" : "UNIQUE")} ({string.Join(", ", cols)})", pgName, n);
    }

    static bool IsConstraintStart(Tok k) => k.Is("CONSTRAINT") || k.Is("PRIMARY") || k.Is("UNIQUE") || k.Is("FOREIGN") || k.Is("CHECK") || k.Is("INDEX");

    string IndexSchema(ObjInfo o) => o.Temp ? "pg_temp" : Catalog.Q(o.Schema ?? DbSchema);

    void CreateTable(int a, int b)
    {
        var tr = new Translator(T, this);
        int i = a + 2;
        var o = tr.ObjAt(ref i);
        if (At(i).K != TK.LP) throw new SqlError(102, $"Incorrect syntax near '{At(i).Text}'.", 15);
        int m = tr.Match(i);
        var defs = new List<string>();
        var comments = new StringBuilder($"COMMENT ON TABLE {o.Sql} IS {Catalog.Lit(o.Name)};");
        var idxComments = new List<(string pg, string name)>();
        bool hasPk = false;
        foreach (var (x, y) in tr.Split(i + 1, m))
        {
            if (IsConstraintStart(At(x)))
            {
                if (At(x).Is("INDEX")) continue;
                var c = TableConstraint(tr, o, x, y);
                if (c.sql == null) continue;
                defs.Add(c.sql);
                idxComments.Add((c.pgName, c.name));
                hasPk |= c.sql.Contains("PRIMARY KEY");
                continue;
            }
            var d = ColumnDef(tr, x, y);
            defs.Add(d.sql);
            hasPk |= d.pk;
            comments.Append($"COMMENT ON COLUMN {o.Sql}.{Catalog.Q(At(x).V)} IS {Catalog.Lit(d.comment)};");
        }
        if (fmtOnly) return;
        Pg("CREATE " + (o.Temp ? "TEMP " : "") + "TABLE " + o.Sql + " (" + string.Join(", ", defs) + ")");
        foreach (var (pgn, name) in idxComments) comments.Append($"COMMENT ON INDEX {IndexSchema(o)}.{Catalog.Q(pgn)} IS {Catalog.Lit(name)};");
        Pg(comments.ToString());
        Catalog.Bump();
        if (!o.Temp) RebindViews();
        StmtDone(0, 0, false);
    }

    void CreateIndex(int a, int b)
    {
        var tr = new Translator(T, this);
        int i = a + 1;
        bool unique = false;
        while (!At(i).Is("INDEX")) { if (At(i).Is("UNIQUE")) unique = true; i++; }
        i++;
        string name = At(i).V; i++;
        if (!At(i).Is("ON")) throw new SqlError(102, $"Incorrect syntax near '{At(i).Text}'.", 15);
        i++;
        var o = tr.ObjAt(ref i);
        int m = tr.Match(i);
        var cols = new List<string>();
        foreach (var (x, y) in tr.Split(i + 1, m))
            cols.Add(Catalog.Q(At(x).V) + (At(y - 1).Is("DESC") ? " DESC" : ""));
        if (fmtOnly) return;
        if (FindIndex(o, name) != null) throw new SqlError(1913, $"The operation failed because an index or statistics with name '{name}' already exists on table '{o.Name}'.");
        string pgName = IndexName(o.Name, name);
        Pg($"CREATE {(unique ? "UNIQUE " : "")}INDEX {Catalog.Q(pgName)} ON {o.Sql} ({string.Join(", ", cols)})");
        Pg($"COMMENT ON INDEX {IndexSchema(o)}.{Catalog.Q(pgName)} IS {Catalog.Lit(name)}");
        Catalog.Bump();
        StmtDone(0, 0, false);
    }

    void AlterTable(int a, int b)
    {
        var tr = new Translator(T, this);
        int i = a + 2;
        var o = tr.ObjAt(ref i);
        if (At(i).Is("WITH") && (At(i + 1).Is("CHECK") || At(i + 1).Is("NOCHECK"))) i += 2;
        var k = At(i);
        if (fmtOnly) return;
        if (k.Is("ADD"))
        {
            i++;
            if (At(i).Is("COLUMN")) i++;
            foreach (var (x, y) in tr.Split(i, b))
            {
                if (IsConstraintStart(At(x)))
                {
                    // ADD CONSTRAINT name DEFAULT (x) FOR col
                    int dj = tr.FindTop(x, y, j => At(j).Is("DEFAULT"));
                    if (dj < y)
                    {
                        int f = tr.FindTop(dj + 1, y, j => At(j).Is("FOR"));
                        Pg($"ALTER TABLE {o.Sql} ALTER COLUMN {Catalog.Q(At(f + 1).V)} SET DEFAULT {tr.Expr(dj + 1, f)}");
                        continue;
                    }
                    var c = TableConstraint(tr, o, x, y);
                    if (c.sql == null) continue;
                    Pg($"ALTER TABLE {o.Sql} ADD {c.sql}");
                    Pg($"COMMENT ON INDEX {IndexSchema(o)}.{Catalog.Q(c.pgName)} IS {Catalog.Lit(c.name)}");
                    continue;
                }
                var d = ColumnDef(tr, x, y);
                Pg($"ALTER TABLE {o.Sql} ADD COLUMN {d.sql}");
                Pg($"COMMENT ON COLUMN {o.Sql}.{Catalog.Q(At(x).V)} IS {Catalog.Lit(d.comment)}");
            }
            Catalog.Bump();
            if (!o.Temp) RebindViews();
        }
        else if (k.Is("ALTER") && At(i + 1).Is("COLUMN"))
        {
            i += 2;
            string col = At(i).V;
            i++;
            var ty = tr.TypeAt(ref i);
            bool notNull = false;
            for (int j = i; j < b; j++) if (At(j).Is("NOT") && At(j + 1).Is("NULL")) notNull = true;
            var cur = Pg($@"SELECT a.attname, format_type(a.atttypid, a.atttypmod), col_description(a.attrelid, a.attnum),
                  EXISTS(SELECT 1 FROM pg_index x WHERE x.indrelid = a.attrelid AND x.indisprimary AND a.attnum = ANY(x.indkey)), a.attnotnull
                  FROM pg_attribute a WHERE a.attrelid = to_regclass({Catalog.Lit(o.Sql)}) AND a.attname = {Catalog.Lit(col.ToLowerInvariant())} AND NOT a.attisdropped");
            if (cur.Rows.Count == 0) throw new SqlError(4924, $"ALTER TABLE ALTER COLUMN failed because column '{col}' does not exist in table '{o.Name}'.");
            var row = cur.Rows[0];
            string curType = ((string)row[1]).Replace(" without time zone", "").Replace("standin.", "");
            string oldComment = row[2] as string;
            string defined = string.IsNullOrEmpty(oldComment) ? col : oldComment.Split('\t')[0];
            bool inPk = (bool)row[3];
            var deps = new List<string>();
            if (curType != ty.PgType())
            {
                deps = DropDependentViews(o.Sql);
                string target = ty.PgType();
                Pg($"ALTER TABLE {o.Sql} ALTER COLUMN {Catalog.Q(col)} TYPE {target} USING ({Catalog.Q(col)}::text)::{target}");
            }
            if (notNull && !(bool)row[4]) Pg($"ALTER TABLE {o.Sql} ALTER COLUMN {Catalog.Q(col)} SET NOT NULL");
            else if (!notNull && !inPk && (bool)row[4]) Pg($"ALTER TABLE {o.Sql} ALTER COLUMN {Catalog.Q(col)} DROP NOT NULL");
            Pg($"COMMENT ON COLUMN {o.Sql}.{Catalog.Q(col)} IS {Catalog.Lit(Catalog.Comment(defined, ty))}");
            Catalog.Bump();
            if (deps.Count > 0) RebindViews();
        }
        else if (k.Is("DROP"))
        {
            i++;
            if (At(i).Is("COLUMN"))
            {
                i++;
                if (At(i).Is("IF") && At(i + 1).Is("EXISTS")) i += 2;
                var deps = DropDependentViews(o.Sql);
                foreach (var (x, y) in tr.Split(i, b))
                {
                    if (Scalar($"SELECT 1 FROM pg_attribute WHERE attrelid = to_regclass({Catalog.Lit(o.Sql)}) AND attname = {Catalog.Lit(At(x).V.ToLowerInvariant())} AND NOT attisdropped") == null)
                        throw new SqlError(4924, $"ALTER TABLE DROP COLUMN failed because column '{At(x).V}' does not exist in table '{o.Name}'.");
                    Pg($"ALTER TABLE {o.Sql} DROP COLUMN {Catalog.Q(At(x).V)}");
                }
                Catalog.Bump();
                if (deps.Count > 0) RebindViews();
            }
            else
            {
                if (At(i).Is("CONSTRAINT")) i++;
                if (At(i).Is("IF") && At(i + 1).Is("EXISTS")) i += 2;
                foreach (var (x, y) in tr.Split(i, b))
                {
                    var idx = FindIndex(o, At(x).V);
                    if (idx == null) continue;      // defaults, checks and foreign keys are not kept
                    var con = Scalar($"SELECT conname FROM pg_constraint WHERE conindid = to_regclass({Catalog.Lit(idx)}) AND conrelid = to_regclass({Catalog.Lit(o.Sql)})") as string;
                    if (con != null) Pg($"ALTER TABLE {o.Sql} DROP CONSTRAINT {Catalog.Q(con)}");
                    else Pg($"DROP INDEX {idx}");
                }
                Catalog.Bump();
            }
        }
        else if (k.Is("CHECK") || k.Is("NOCHECK") || k.Is("ENABLE") || k.Is("DISABLE") || k.Is("SET") || k.Is("REBUILD")) { }
        else throw new SqlError(102, $"Incorrect syntax near '{k.Text}'.", 15);
        StmtDone(0, 0, false);
    }

    /// <summary>Drops (CASCADE) the views over a table; they stay in the registry and are bound again later.</summary>
    List<string> DropDependentViews(string table)
    {
        var r = Pg($@"SELECT DISTINCT v.oid::regclass::text FROM pg_depend d JOIN pg_rewrite w ON w.oid = d.objid
                     JOIN pg_class v ON v.oid = w.ev_class WHERE d.refobjid = to_regclass({Catalog.Lit(table)}) AND v.oid <> d.refobjid");
        var list = r.Rows.Select(x => (string)x[0]).ToList();
        foreach (var v in list)
            if (Kind(v) == 'v') Pg($"DROP VIEW {v} CASCADE");
        if (list.Count > 0) Catalog.Bump();
        return list;
    }

    void CreateView(int a, int b, bool alter)
    {
        var tr = new Translator(T, this);
        int i = a + 2;
        var o = tr.ObjAt(ref i);
        if (o.Temp) throw new SqlError(4103, "Temporary views are not allowed.");
        string colList = "";
        var typedCols = new List<string>();
        if (At(i).K == TK.LP)
        {
            int m = tr.Match(i);
            typedCols = tr.Split(i + 1, m).Select(c => At(c.a).V).ToList();
            colList = " (" + string.Join(", ", typedCols.Select(Catalog.Q)) + ")";
            i = m + 1;
        }
        // The view options are skipped, SCHEMABINDING included. The tables under such a view can
        // therefore still be altered or dropped here, which SQL Server would refuse.
        if (At(i).Is("WITH")) { i++; while (At(i).Ident || At(i).K == TK.Comma) { if (At(i).Is("AS")) break; i++; } }
        if (!At(i).Is("AS")) throw new SqlError(102, $"Incorrect syntax near '{At(i).Text}'.", 15);
        int qa = i + 1;
        string q = tr.Query(qa, b);
        string schema = o.Schema ?? DbSchema;
        string key = o.Name.ToLowerInvariant();
        string definition = CurrentText.Substring(T[a].Pos, T[b - 1].EndPos - T[a].Pos).Trim();
        if (alter) definition = "CREATE" + definition.Substring(5);
        if (fmtOnly) return;
        var existing = Scalar($"SELECT id FROM standin.views WHERE db = {Catalog.Lit(schema)} AND name = {Catalog.Lit(key)}");
        if (!rebinding)
        {
            if (!alter && (existing != null || Kind(o.Sql) != '\0'))
                throw new SqlError(2714, $"There is already an object named '{o.Name}' in the database.");
            if (alter && existing == null) throw new SqlError(208, $"Invalid object name '{o.Name}'.");
        }
        if (alter && Kind(o.Sql) == 'v') Pg($"DROP VIEW {o.Sql} CASCADE");
        try
        {
            Pg($"CREATE VIEW {o.Sql}{colList} AS {q}");
            var shape = Pg($"SELECT * FROM {o.Sql}", true);
            var inner = Pg(q, true);
            var cols = Describe(inner, tr, out _);
            var sb = new StringBuilder($"COMMENT ON VIEW {o.Sql} IS {Catalog.Lit(o.Name)};");
            for (int k = 0; k < shape.Fields.Count && k < cols.Count; k++)
            {
                var c = cols[k];
                string name = k < typedCols.Count ? typedCols[k] : c.Name;
                sb.Append($"COMMENT ON COLUMN {o.Sql}.{Catalog.Q(shape.Fields[k].Name)} IS {Catalog.Lit(Catalog.Comment(name, c.Open ? null : c.Type))};");
            }
            Pg(sb.ToString());
        }
        catch when (restoring && !rebinding)
        {
            // a backup keeps its views even when they do not bind yet: they are bound at the end
        }
        if (!rebinding)
        {
            if (existing != null) Pg($"UPDATE standin.views SET orig = {Catalog.Lit(o.Name)}, definition = {Catalog.Lit(definition)} WHERE id = {existing}");
            else Pg($"INSERT INTO standin.views(db, name, orig, definition) VALUES ({Catalog.Lit(schema)}, {Catalog.Lit(key)}, {Catalog.Lit(o.Name)}, {Catalog.Lit(definition)})");
        }
        Catalog.Bump();
        if (!rebinding && !restoring) RebindViews();
        if (!rebinding) StmtDone(0, 0, false);
    }

    bool rebinding;

    /// <summary>Creates again the registered views of the current database that are not there
    /// (after the objects they read were dropped or changed), as SQL Server keeps such views.</summary>
    void RebindViews()
    {
        if (rebinding) return;
        for (int pass = 0; pass < 50; pass++)
        {
            var r = Pg($@"SELECT v.definition FROM standin.views v WHERE v.db = {Catalog.Lit(DbSchema)} AND NOT EXISTS
                         (SELECT 1 FROM pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace WHERE n.nspname = v.db AND c.relname = v.name) ORDER BY v.id");
            if (r.Rows.Count == 0) return;
            bool progress = false;
            rebinding = true;
            var saveW = w; var savePending = pending; var saveErr = errorInRequest;
            try
            {
                foreach (var row in r.Rows)
                {
                    bool ok = true;
                    bool outer = tranCount == 0;
                    try
                    {
                        if (outer) { Program.Exec(pg, "BEGIN"); tranCount++; }
                        RunBatch((string)row[0]);
                    }
                    catch { ok = false; }
                    finally
                    {
                        if (outer) { tranCount--; try { Program.Exec(pg, ok ? "COMMIT" : "ROLLBACK"); } catch { } }
                    }
                    progress |= ok;
                }
            }
            finally { rebinding = false; w = saveW; pending = savePending; errorInRequest = saveErr; }
            if (!progress) return;
        }
    }
}
