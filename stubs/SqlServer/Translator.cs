// SQL Server stand-in: translates the T-SQL the program sends (queries, DML, expressions) into
// PostgreSQL: [names] to lower-case quoted names, dbo./three-part names to schemas, TOP to LIMIT,
// table hints dropped, T-SQL functions to PostgreSQL ones or to the helpers in schema standin.
using System.Globalization;
using System.Text;

namespace SqlServerStandIn;

sealed class SqlError : Exception
{
    public int Number; public byte Class;
    public SqlError(int number, string msg, byte cls = 16) : base(msg) { Number = number; Class = cls; }
}

/// <summary>Where a name in object position points.</summary>
sealed class ObjInfo
{
    public string Sql;        // PostgreSQL reference
    public string Schema;     // PostgreSQL schema, null = the current database (or temp)
    public string Name;       // name as written
    public bool Temp;
}

sealed class Translator
{
    readonly List<Tok> t;
    readonly Session s;
    public readonly Dictionary<string, string> Typed = new(StringComparer.OrdinalIgnoreCase);
    public readonly Dictionary<string, string> Aliases = new(StringComparer.OrdinalIgnoreCase);
    int nn;

    public Translator(List<Tok> toks, Session session)
    {
        t = toks; s = session;
        foreach (var k in toks) if (k.Ident && !Kw.Contains(k.V)) Typed.TryAdd(k.V, k.V);
    }

    public Tok this[int i] => t[Math.Min(i, t.Count - 1)];

    static readonly HashSet<string> Kw = new(StringComparer.OrdinalIgnoreCase)
    {
        "ADD","ALL","ALTER","AND","ANY","AS","ASC","BACKUP","BEGIN","BETWEEN","BREAK","BY","CASCADE","CASE","CHECK","CHECKPOINT","CLOSE","CLUSTERED",
        "COLLATE","COLUMN","COMMIT","CONSTRAINT","CONTINUE","CREATE","CROSS","CURRENT","CURSOR","DATABASE","DBCC","DEALLOCATE","DECLARE",
        "DEFAULT","DELETE","DESC","DISTINCT","DROP","ELSE","END","ESCAPE","EXCEPT","EXEC","EXECUTE","EXISTS","FETCH","FOR","FOREIGN","FROM","FULL",
        "GOTO","GRANT","GROUP","HAVING","IDENTITY","IDENTITY_INSERT","IF","IN","INDEX","INNER","INSERT","INTERSECT","INTO","IS","JOIN","KEY","KILL","LEFT","LIKE",
        "NOCHECK","NONCLUSTERED","NOT","NULL","NULLIF","OF","OFF","ON","OPEN","OPTION","OR","ORDER","OUTER","OVER","PERCENT","PIVOT","PRIMARY","PRINT",
        "PROC","PROCEDURE","RAISERROR","RECONFIGURE","REFERENCES","RESTORE","RETURN","REVOKE","RIGHT","ROLLBACK","SAVE","SELECT","SET","SOME",
        "TABLE","THEN","TO","TOP","TRAN","TRANSACTION","TRUNCATE","UNION","UNIQUE","UNPIVOT","UPDATE","USE","VALUES","VIEW","WAITFOR","WHEN","WHERE",
        "WHILE","WITH","APPLY","GO"
    };
    public static bool IsKw(Tok k) => k.K == TK.Word && Kw.Contains(k.V);

    // ---------------------------------------------------------------- scanning helpers
    public int Match(int lp)
    {
        int d = 0;
        for (int i = lp; i < t.Count; i++)
        {
            if (t[i].K == TK.LP) d++;
            else if (t[i].K == TK.RP) { d--; if (d == 0) return i; }
        }
        throw new SqlError(102, "Incorrect syntax near '('.");
    }

    public int FindTop(int a, int b, Func<int, bool> pred)
    {
        int d = 0, caseDepth = 0;
        for (int i = a; i < b; i++)
        {
            var k = t[i];
            if (k.K == TK.LP) { d++; continue; }
            if (k.K == TK.RP) { d--; continue; }
            if (d != 0) continue;
            if (k.Is("CASE")) { caseDepth++; continue; }
            if (k.Is("END") && caseDepth > 0) { caseDepth--; continue; }
            if (caseDepth == 0 && pred(i)) return i;
        }
        return b;
    }

    public List<(int a, int b)> Split(int a, int b, TK sep = TK.Comma)
    {
        var r = new List<(int, int)>();
        int st = a, d = 0;
        for (int i = a; i < b; i++)
        {
            if (t[i].K == TK.LP) d++;
            else if (t[i].K == TK.RP) d--;
            else if (d == 0 && t[i].K == sep) { r.Add((st, i)); st = i + 1; }
        }
        if (b > st) r.Add((st, b));
        return r;
    }

    public string Raw(int a, int b)
    {
        if (a >= b) return "";
        return s.CurrentText.Substring(t[a].Pos, t[b - 1].EndPos - t[a].Pos);
    }

    // ---------------------------------------------------------------- names
    public List<string> NameParts(ref int i)
    {
        var p = new List<string>();
        if (t[i].K == TK.Dot) p.Add("");
        else { p.Add(t[i].V); i++; }
        while (t[i].K == TK.Dot)
        {
            i++;
            if (t[i].K == TK.Dot) { p.Add(""); continue; }
            if (t[i].Ident) { p.Add(t[i].V); i++; }
            else if (t[i].IsOp("*")) { p.Add("*"); i++; break; }
            else break;
        }
        return p;
    }

    public ObjInfo ObjRef(List<string> p)
    {
        if (p.Count > 3) p = p.GetRange(p.Count - 3, 3);
        string name = p[^1];
        var o = new ObjInfo { Name = name };
        foreach (var x in p) if (x.Length > 0) Typed.TryAdd(x, x);
        if (name.StartsWith("#")) { o.Temp = true; o.Sql = Catalog.Q(name); return o; }
        string sch = p.Count >= 2 ? p[^2].ToLowerInvariant() : "";
        string db = p.Count >= 3 ? p[0] : "";
        if (sch == "sys") { o.Schema = "sys"; o.Sql = "sys." + Catalog.Q(name); return o; }
        if (sch == "information_schema") { o.Schema = "standin_is"; o.Sql = "standin_is." + Catalog.Q(name); return o; }
        if (db.Length > 0)
        {
            o.Schema = db.ToLowerInvariant();
            o.Sql = Catalog.Q(db) + "." + Catalog.Q(name);
            return o;
        }
        // Any schema other than sys or INFORMATION_SCHEMA is dropped, so dbo.t and other.t both
        // name "t". SQL Server resolves each name in its own schema.
        o.Sql = Catalog.Q(name);
        return o;
    }

    public ObjInfo ObjAt(ref int i)
    {
        if (!t[i].Ident && t[i].K != TK.Dot) throw new SqlError(102, $"Incorrect syntax near '{t[i].Text}'.");
        return ObjRef(NameParts(ref i));
    }

    // ---------------------------------------------------------------- queries
    public bool QueryStart(int i) => t[i].Is("SELECT") || t[i].Is("WITH") || (t[i].K == TK.LP && QueryStart(i + 1));

    static bool IsSetOp(Tok k) => k.Is("UNION") || k.Is("EXCEPT") || k.Is("INTERSECT");

    /// <summary>Translates a query expression; into receives the target of SELECT ... INTO.</summary>
    public string Query(int a, int b) => Query(a, b, out _);

    public string Query(int a, int b, out (int a, int b) into)
    {
        into = (0, 0);
        var sb = new StringBuilder();
        int i = a;
        if (t[i].Is("WITH"))
        {
            sb.Append("WITH ");
            i++;
            while (true)
            {
                sb.Append(Catalog.Q(t[i].V)); Typed.TryAdd(t[i].V, t[i].V); i++;
                if (t[i].K == TK.LP && !t[i + 1].Is("SELECT"))
                {
                    int m = Match(i);
                    sb.Append(" (" + string.Join(", ", Split(i + 1, m).Select(x => Catalog.Q(t[x.a].V))) + ")");
                    i = m + 1;
                }
                if (!t[i].Is("AS")) throw new SqlError(102, "Incorrect syntax near the CTE.");
                i++;
                int e = Match(i);
                sb.Append(" AS (" + Query(i + 1, e) + ")");
                i = e + 1;
                if (t[i].K == TK.Comma) { sb.Append(", "); i++; continue; }
                break;
            }
            sb.Append(' ');
        }
        // cores separated by UNION/EXCEPT/INTERSECT
        var cores = new List<(int a, int b)>();
        var ops = new List<string>();
        int st = i;
        while (true)
        {
            int e = FindTop(st, b, j => IsSetOp(t[j]));
            cores.Add((st, e));
            if (e >= b) break;
            string op = t[e].V.ToUpperInvariant();
            int n = e + 1;
            if (t[n].Is("ALL") || t[n].Is("DISTINCT")) { op += " " + t[n].V.ToUpperInvariant(); n++; }
            ops.Add(op);
            st = n;
        }
        if (cores.Count == 1)
        {
            var c = cores[0];
            if (t[c.a].K == TK.LP && Match(c.a) == c.b - 1) sb.Append("(" + Query(c.a + 1, c.b - 1) + ")");
            else sb.Append(Core(c.a, c.b, false, out into));
            return sb.ToString();
        }
        // ORDER BY after the last core orders the whole
        var last = cores[^1];
        int ob = FindTop(last.a, last.b, j => t[j].Is("ORDER") && t[j + 1].Is("BY"));
        cores[^1] = (last.a, ob);
        for (int k = 0; k < cores.Count; k++)
        {
            if (k > 0) sb.Append(' ').Append(ops[k - 1]).Append(' ');
            var c = cores[k];
            if (t[c.a].K == TK.LP && Match(c.a) == c.b - 1) sb.Append("(" + Query(c.a + 1, c.b - 1) + ")");
            else
            {
                string core = Core(c.a, c.b, true, out var into2);
                if (k == 0) into = into2;
                sb.Append(core);
            }
        }
        if (ob < last.b) sb.Append(" ORDER BY " + OrderList(ob + 2, last.b));
        return sb.ToString();
    }

    bool ClauseStart(int j) =>
        t[j].Is("FROM") || t[j].Is("WHERE") || (t[j].Is("GROUP") && t[j + 1].Is("BY")) || t[j].Is("HAVING") ||
        (t[j].Is("ORDER") && t[j + 1].Is("BY")) || t[j].Is("INTO") || (t[j].Is("FOR") && (t[j + 1].Is("XML") || t[j + 1].Is("BROWSE") || t[j + 1].Is("UPDATE"))) ||
        t[j].Is("OPTION");

    string Core(int a, int b, bool inSetOp, out (int a, int b) into)
    {
        into = (0, 0);
        if (!t[a].Is("SELECT")) throw new SqlError(102, $"Incorrect syntax near '{t[a].Text}'.");
        int i = a + 1;
        string distinct = "";
        if (t[i].Is("DISTINCT")) { distinct = "DISTINCT "; i++; }
        else if (t[i].Is("ALL")) i++;
        string limit = null;
        if (t[i].Is("TOP"))
        {
            i++;
            string n;
            if (t[i].K == TK.LP) { int m = Match(i); n = Expr(i + 1, m); i = m + 1; }
            else { n = Expr(i, i + 1); i++; }
            bool percent = false;
            if (t[i].Is("PERCENT")) { percent = true; i++; }
            if (t[i].Is("WITH") && t[i + 1].Is("TIES")) i += 2;
            // TOP n PERCENT gives no LIMIT at all, so every row comes back, and WITH TIES is
            // skipped. SQL Server returns that percentage of the rows and adds the rows tied with
            // the last one.
            if (!percent) limit = n;
        }
        int listEnd = FindTop(i, b, ClauseStart);
        bool forXml = false;
        var parts = new Dictionary<string, (int a, int b)>();
        int p = listEnd;
        while (p < b)
        {
            string key = t[p].V.ToUpperInvariant();
            int start = p + ((key == "GROUP" || key == "ORDER" || key == "FOR") ? 2 : 1);
            int e = FindTop(start, b, ClauseStart);
            // Every FOR XML mode is handled as a plain concatenation of the item values, with no
            // element markup. SQL Server's FOR XML RAW, AUTO and PATH('name') wrap rows and
            // columns in XML elements.
            if (key == "FOR") { forXml = t[p + 1].Is("XML"); e = b; }
            if (key == "OPTION") e = b;
            parts[key] = (start, e);
            p = e;
        }
        if (parts.TryGetValue("INTO", out var intoR)) into = intoR;
        var sb = new StringBuilder("SELECT ");
        sb.Append(distinct);
        var items = Split(i, listEnd);
        if (forXml)
        {
            var xs = items.Select(x => "(" + ItemExpr(x.a, x.b) + ")::text").ToList();
            string order = parts.TryGetValue("ORDER", out var orx) ? " ORDER BY " + OrderList(orx.a, orx.b) : "";
            sb.Append("string_agg(" + (xs.Count == 1 ? xs[0] : "concat(" + string.Join(", ", xs) + ")") + ", ''" + order + ")::standin.citext");
        }
        else sb.Append(string.Join(", ", items.Select(x => SelectItem(x.a, x.b))));
        if (parts.TryGetValue("FROM", out var fr)) sb.Append(" FROM ").Append(From(fr.a, fr.b));
        if (parts.TryGetValue("WHERE", out var wh)) sb.Append(" WHERE ").Append(Expr(wh.a, wh.b));
        if (parts.TryGetValue("GROUP", out var gr)) sb.Append(" GROUP BY ").Append(string.Join(", ", Split(gr.a, gr.b).Select(x => Expr(x.a, x.b))));
        if (parts.TryGetValue("HAVING", out var hv)) sb.Append(" HAVING ").Append(Expr(hv.a, hv.b));
        if (!forXml && parts.TryGetValue("ORDER", out var or)) sb.Append(" ORDER BY ").Append(OrderList(or.a, or.b));
        if (limit != null) sb.Append(" LIMIT ").Append(limit);
        return inSetOp && limit != null ? "(" + sb + ")" : sb.ToString();
    }

    public string OrderList(int a, int b)
    {
        var r = new List<string>();
        foreach (var (x, y) in Split(a, b))
        {
            int e = y;
            string dir = "ASC NULLS FIRST";
            if (t[e - 1].Is("DESC")) { dir = "DESC NULLS LAST"; e--; }
            else if (t[e - 1].Is("ASC")) e--;
            r.Add(Expr(x, e) + " " + dir);
        }
        return string.Join(", ", r);
    }

    bool PlainColumn(int a, int b)
    {
        if (a >= b) return false;
        for (int i = a; i < b; i++)
        {
            bool ident = (i - a) % 2 == 0;
            if (ident ? !(t[i].Ident && !IsKw(t[i]) || t[i].IsOp("*")) : t[i].K != TK.Dot) return false;
        }
        return (b - a) % 2 == 1;
    }

    static bool AliasAfter(Tok k) =>
        k.K is TK.RP or TK.Num or TK.Str or TK.Var or TK.QName or TK.Bin || (k.K == TK.Word && (!IsKw(k) || k.Is("END") || k.Is("NULL")));

    /// <summary>The expression of a select item, without its alias.</summary>
    string ItemExpr(int a, int b)
    {
        if (t[a].Ident && !IsKw(t[a]) && t[a + 1].IsOp("=") && b - a > 2) return Expr(a + 2, b);
        if (b - a >= 2 && ((t[b - 1].Ident && !IsKw(t[b - 1])) || t[b - 1].K == TK.Str))
        {
            if (t[b - 2].Is("AS")) return Expr(a, b - 2);
            if (AliasAfter(t[b - 2]) && t[b - 2].K != TK.Dot) return Expr(a, b - 1);
        }
        return Expr(a, b);
    }

    public string SelectItem(int a, int b)
    {
        if (b - a == 1 && t[a].IsOp("*")) return "*";
        string alias = null, expr;
        if (t[a].Ident && !IsKw(t[a]) && t[a + 1].IsOp("=") && b - a > 2) { alias = t[a].V; expr = Expr(a + 2, b); }
        else
        {
            int e = b;
            if (b - a >= 2 && ((t[b - 1].Ident && !IsKw(t[b - 1])) || t[b - 1].K == TK.Str))
            {
                if (t[b - 2].Is("AS")) { alias = t[b - 1].V; e = b - 2; }
                else if (AliasAfter(t[b - 2])) { alias = t[b - 1].V; e = b - 1; }
            }
            expr = Expr(a, e);
            if (alias == null && !PlainColumn(a, e)) alias = "__nn" + (++nn);
            if (alias == null) return expr;
        }
        if (!alias.StartsWith("__nn")) { Aliases[alias] = alias; Typed[alias] = alias; }
        return expr + " AS " + Catalog.Q(alias);
    }

    static bool FromKw(Tok k) => k.K == TK.Word && (IsKw(k) || k.Is("OUTER") || k.Is("APPLY"));

    bool JoinStart(int j) => t[j].Is("JOIN") || t[j].Is("INNER") || t[j].Is("CROSS") || t[j].Is("FULL") ||
                             ((t[j].Is("LEFT") || t[j].Is("RIGHT")) && t[j + 1].K != TK.LP);

    public List<ObjInfo> FromTables = new();

    public string From(int a, int b)
    {
        var sb = new StringBuilder();
        int i = a;
        bool expect = true;
        while (i < b)
        {
            var k = t[i];
            if (expect)
            {
                if (k.K == TK.LP)
                {
                    int m = Match(i);
                    sb.Append("(" + (QueryStart(i + 1) ? Query(i + 1, m) : From(i + 1, m)) + ")");
                    i = m + 1;
                }
                else
                {
                    var o = ObjAt(ref i);
                    FromTables.Add(o);
                    sb.Append(o.Sql);
                }
                expect = false;
                if (i < b && t[i].Is("AS")) i++;
                if (i < b && (t[i].K == TK.QName || (t[i].K == TK.Word && !FromKw(t[i]))))
                {
                    Typed.TryAdd(t[i].V, t[i].V);
                    sb.Append(" AS " + Catalog.Q(t[i].V)); i++;
                    if (t[i].K == TK.LP && !IsHints(i)) { int m = Match(i); sb.Append(" (" + string.Join(", ", Split(i + 1, m).Select(x => Catalog.Q(t[x.a].V))) + ")"); i = m + 1; }
                }
                if (i < b && t[i].Is("WITH") && t[i + 1].K == TK.LP) i = Match(i + 1) + 1;
                else if (i < b && t[i].K == TK.LP && IsHints(i)) i = Match(i) + 1;
                continue;
            }
            if (k.K == TK.Comma) { sb.Append(", "); expect = true; i++; continue; }
            if (k.Is("JOIN")) { sb.Append(" JOIN "); expect = true; i++; continue; }
            if (k.Is("APPLY"))
            {
                bool cross = sb.ToString().TrimEnd().EndsWith("CROSS");
                if (cross) sb.Length = sb.ToString().TrimEnd().Length - 5; else sb.Length = sb.ToString().TrimEnd().Length - 5;
                sb.Append(cross ? " CROSS JOIN LATERAL " : " LEFT JOIN LATERAL ");
                i++;
                int m = Match(i);
                sb.Append("(" + Query(i + 1, m) + ")");
                i = m + 1;
                if (t[i].Is("AS")) i++;
                sb.Append(" AS " + Catalog.Q(t[i].V)); i++;
                if (!cross) sb.Append(" ON TRUE");
                continue;
            }
            if (k.Is("INNER") || k.Is("LEFT") || k.Is("RIGHT") || k.Is("FULL") || k.Is("OUTER") || k.Is("CROSS")) { sb.Append(' ').Append(k.V.ToUpperInvariant()); i++; continue; }
            if (k.Is("ON"))
            {
                int e = FindTop(i + 1, b, j => JoinStart(j) || t[j].K == TK.Comma);
                sb.Append(" ON ").Append(Expr(i + 1, e));
                i = e; continue;
            }
            throw new SqlError(102, $"Incorrect syntax near '{k.Text}'.");
        }
        return sb.ToString();
    }

    bool IsHints(int lp)
    {
        int m = Match(lp);
        for (int i = lp + 1; i < m; i++)
            if (!(t[i].K == TK.Comma || (t[i].K == TK.Word && (t[i].V.ToUpperInvariant() is "NOLOCK" or "ROWLOCK" or "UPDLOCK" or "HOLDLOCK" or "READUNCOMMITTED"
                or "READCOMMITTED" or "READPAST" or "TABLOCK" or "TABLOCKX" or "PAGLOCK" or "XLOCK" or "NOWAIT" or "SERIALIZABLE" or "REPEATABLEREAD" or "INDEX")) || t[i].K == TK.Num || t[i].K == TK.LP || t[i].K == TK.RP || t[i].Ident && t[i - 1].K == TK.LP))
                return false;
        return true;
    }

    // ---------------------------------------------------------------- expressions
    public string Expr(int a, int b)
    {
        var sb = new StringBuilder();
        int i = a;
        while (i < b)
        {
            var k = t[i];
            string piece;
            switch (k.K)
            {
                case TK.LP:
                    {
                        int m = Match(i);
                        piece = QueryStart(i + 1) && !t[i + 1].Is("WITH") || t[i + 1].Is("SELECT") ? "(" + Query(i + 1, m) + ")" : "(" + Expr(i + 1, m) + ")";
                        i = m + 1;
                        if (t[i].K == TK.Dot && (t[i + 1].Is("value") || t[i + 1].Is("query")) && t[i + 2].K == TK.LP) i = Match(i + 2) + 1;
                        break;
                    }
                case TK.Str: piece = Catalog.Lit(k.V); i++; break;
                case TK.Num: piece = k.V; i++; break;
                case TK.Bin: piece = $"'\\x{k.V}'::bytea"; i++; break;
                case TK.Var: piece = s.VarSql(k.V); i++; break;
                case TK.Comma: piece = ","; i++; break;
                case TK.Op:
                    piece = k.Text switch { "!<" => ">=", "!>" => "<=", "^" => "#", "==" => "=", _ => k.Text };
                    i++; break;
                case TK.Dot: piece = "."; i++; break;
                case TK.QName:
                case TK.Word:
                    piece = Word(ref i, b); break;
                default: piece = k.Text; i++; break;
            }
            if (sb.Length > 0 && piece != "," && !(piece == "(" )) sb.Append(' ');
            sb.Append(piece);
        }
        return sb.ToString();
    }

    string Word(ref int i, int b)
    {
        var k = t[i];
        if (k.K == TK.Word && t[i + 1].K == TK.LP && !IsKw(k) && !k.Is("IN") && !k.Is("EXISTS")) return Func(ref i);
        if (k.K == TK.Word && (k.Is("LEFT") || k.Is("RIGHT")) && t[i + 1].K == TK.LP) return Func(ref i);
        if (k.K == TK.Word && t[i + 1].K != TK.Dot)
        {
            string u = k.V.ToUpperInvariant();
            switch (u)
            {
                case "CURRENT_TIMESTAMP": i++; return "LOCALTIMESTAMP(3)";
                // CURRENT_USER, SESSION_USER and USER are always 'dbo' here. SQL Server returns
                // the user of the session.
                case "CURRENT_USER": case "SESSION_USER": case "USER": i++; return "'dbo'::standin.citext";
                case "SYSTEM_USER": i++; return Catalog.Lit(s.Login) + "::standin.citext";
                // COLLATE and the collation name are dropped, so comparisons keep the column's own
                // behaviour. SQL Server applies the named collation.
                case "COLLATE": i += 2; return "";
            }
            if (IsKw(k)) { i++; return u; }
        }
        // a (multi-part) column reference
        var p = NameParts(ref i);
        if (t[i].K == TK.LP && p.Count >= 2)
        {
            // schema.function(...)
            int j = i - 1;
            return Func(ref j);
        }
        foreach (var x in p) if (x.Length > 0 && x != "*") Typed.TryAdd(x, x);
        if (p.Count > 2) p = p.GetRange(p.Count - 2, 2);
        return string.Join(".", p.Select(x => x == "*" ? "*" : Catalog.Q(x)));
    }

    List<(int a, int b)> Args(int lp, out int rp)
    {
        rp = Match(lp);
        return Split(lp + 1, rp);
    }

    string A(List<(int a, int b)> args, int n) => n < args.Count ? Expr(args[n].a, args[n].b) : null;

    string DatePart(List<(int a, int b)> args, int n) => Catalog.Lit(t[args[n].a].V);

    string Func(ref int i)
    {
        string name = t[i].V;
        string u = name.ToUpperInvariant();
        int lp = i + 1;
        var args = Args(lp, out int rp);
        i = rp + 1;
        string r;
        switch (u)
        {
            case "COUNT":
            case "COUNT_BIG":
                {
                    string inner = args.Count == 1 && t[args[0].a].IsOp("*") ? "*" :
                        t[args[0].a].Is("DISTINCT") ? "DISTINCT " + Expr(args[0].a + 1, args[0].b) : Expr(args[0].a, args[0].b);
                    r = "count(" + inner + ")" + Over(ref i);
                    return u == "COUNT" ? "(" + r + ")::int" : r;
                }
            case "SUM": case "MAX": case "MIN": case "AVG": case "STDEV": case "VAR":
                {
                    string inner = t[args[0].a].Is("DISTINCT") ? "DISTINCT " + Expr(args[0].a + 1, args[0].b) : Expr(args[0].a, args[0].b);
                    string fn = u switch { "STDEV" => "stddev", "VAR" => "variance", _ => u.ToLowerInvariant() };
                    return fn + "(" + inner + ")" + Over(ref i);
                }
            case "ROW_NUMBER": case "RANK": case "DENSE_RANK": case "NTILE":
                return "(" + u.ToLowerInvariant() + "(" + string.Join(", ", args.Select(x => Expr(x.a, x.b))) + ")" + Over(ref i) + ")::int";
            case "ISNULL":
                {
                    // ISNULL takes the type of its first argument: a number given as the second one
                    // goes as an untyped literal, so that ISNULL(smallint, 0) stays smallint.
                    var (x1, y1) = args[1];
                    if (y1 - x1 == 1 && t[x1].K == TK.Num) return "coalesce(" + A(args, 0) + ", '" + t[x1].V + "')";
                    if (y1 - x1 == 2 && t[x1].IsOp("-") && t[x1 + 1].K == TK.Num) return "coalesce(" + A(args, 0) + ", '-" + t[x1 + 1].V + "')";
                    return "coalesce(" + A(args, 0) + ", " + A(args, 1) + ")";
                }
            case "IIF": return "(CASE WHEN " + A(args, 0) + " THEN " + A(args, 1) + " ELSE " + A(args, 2) + " END)";
            case "YEAR": return "standin.tyear(" + A(args, 0) + ")";
            case "MONTH": return "standin.tmonth(" + A(args, 0) + ")";
            case "DAY": return "standin.tday(" + A(args, 0) + ")";
            case "DATEPART": return "standin.tdatepart(" + DatePart(args, 0) + ", " + A(args, 1) + ")";
            case "DATEADD": return "standin.tdateadd(" + DatePart(args, 0) + ", " + A(args, 1) + ", " + A(args, 2) + ")";
            case "DATEDIFF": return "standin.tdatediff(" + DatePart(args, 0) + ", " + A(args, 1) + ", " + A(args, 2) + ")";
            // In PostgreSQL, LOCALTIMESTAMP is the start time of the transaction, so it stays the
            // same through a transaction. SQL Server's GETDATE reads the clock when it is
            // evaluated.
            case "GETDATE": case "SYSDATETIME": return "LOCALTIMESTAMP(3)";
            case "GETUTCDATE": case "SYSUTCDATETIME": return "(now() AT TIME ZONE 'utc')::timestamp(3)";
            case "LEN": return "standin.tlen(" + A(args, 0) + ")";
            // DATALENGTH here counts the UTF-8 bytes of the value's text form. SQL Server counts 2
            // bytes per nvarchar character and the storage size for other types, for example 4 for
            // an int.
            case "DATALENGTH": return "octet_length((" + A(args, 0) + ")::text)";
            case "SUBSTRING": return "standin.tsubstring(" + A(args, 0) + ", " + A(args, 1) + ", " + A(args, 2) + ")";
            case "LEFT": return "standin.tleft(" + A(args, 0) + ", " + A(args, 1) + ")";
            case "RIGHT": return "standin.tright(" + A(args, 0) + ", " + A(args, 1) + ")";
            case "UPPER": return "standin.tupper(" + A(args, 0) + ")";
            case "LOWER": return "standin.tlower(" + A(args, 0) + ")";
            case "LTRIM": return "standin.tltrim(" + A(args, 0) + ")";
            case "RTRIM": return "standin.trtrim(" + A(args, 0) + ")";
            case "TRIM": return "standin.ttrim(" + A(args, 0) + ")";
            case "REPLACE": return "standin.treplace(" + A(args, 0) + ", " + A(args, 1) + ", " + A(args, 2) + ")";
            case "CHARINDEX": return "standin.tcharindex(" + string.Join(", ", args.Select(x => Expr(x.a, x.b))) + ")";
            // PATINDEX drops the % signs and then searches for the rest as plain text, so _ and []
            // are not treated as wildcards. SQL Server matches the full LIKE pattern.
            case "PATINDEX": return "standin.tcharindex(replace(" + A(args, 0) + ", '%', ''), " + A(args, 1) + ")";
            case "STR": return "standin.tstr(" + string.Join(", ", args.Select(x => Expr(x.a, x.b))) + ")";
            case "STUFF": return "standin.tstuff(" + A(args, 0) + ", " + A(args, 1) + ", " + A(args, 2) + ", " + A(args, 3) + ")";
            case "CHAR": case "NCHAR": return "chr(" + A(args, 0) + ")::standin.citext";
            case "ASCII": case "UNICODE": return "ascii(" + A(args, 0) + ")";
            case "SPACE": return "repeat(' ', " + A(args, 0) + ")::standin.citext";
            case "REPLICATE": return "repeat(" + A(args, 0) + ", " + A(args, 1) + ")::standin.citext";
            case "REVERSE": return "reverse(" + A(args, 0) + ")::standin.citext";
            case "CONCAT": return "concat(" + string.Join(", ", args.Select(x => Expr(x.a, x.b))) + ")::standin.citext";
            case "QUOTENAME": return "standin.tquotename(" + string.Join(", ", args.Select(x => Expr(x.a, x.b))) + ")";
            case "ROUND":
                if (args.Count > 2) return "(CASE WHEN (" + A(args, 2) + ") <> 0 THEN trunc((" + A(args, 0) + ")::numeric, " + A(args, 1) + ") ELSE round((" + A(args, 0) + ")::numeric, " + A(args, 1) + ") END)";
                return "round((" + A(args, 0) + ")::numeric, " + A(args, 1) + ")";
            case "CEILING": return "ceil(" + A(args, 0) + ")";
            // LOG takes only its first argument here, and a second argument (the base) is ignored.
            // SQL Server uses that base.
            case "LOG": return "ln(" + A(args, 0) + ")";
            case "SQUARE": return "power(" + A(args, 0) + ", 2)";
            case "ISNUMERIC": return "standin.tisnumeric((" + A(args, 0) + ")::text)";
            case "NEWID": return "gen_random_uuid()";
            case "OBJECT_ID": return "standin.object_id(" + string.Join(", ", args.Select(x => Expr(x.a, x.b))) + ")";
            case "OBJECT_DEFINITION": return "standin.object_definition(" + A(args, 0) + ")";
            case "OBJECT_NAME": return "standin.object_name(" + A(args, 0) + ")";
            case "COL_LENGTH": return "standin.col_length(" + A(args, 0) + ", " + A(args, 1) + ")";
            case "DB_ID": return "standin.db_id(" + (args.Count > 0 ? A(args, 0) : "") + ")";
            case "DB_NAME": return "standin.db_name(" + (args.Count > 0 ? A(args, 0) : "") + ")";
            case "SERVERPROPERTY": return "standin.serverproperty(" + A(args, 0) + ")";
            case "FULLTEXTSERVICEPROPERTY": return "0";
            // SCHEMA_NAME and USER_NAME ignore any id argument and always give 'dbo'. SQL Server
            // returns the name for that id.
            case "SCHEMA_NAME": case "USER_NAME": return "'dbo'::standin.citext";
            case "SUSER_SNAME": case "SUSER_NAME": return Catalog.Lit(s.Login) + "::standin.citext";
            case "HOST_NAME": return Catalog.Lit(s.Host) + "::standin.citext";
            case "APP_NAME": return Catalog.Lit(s.App) + "::standin.citext";
            case "SCOPE_IDENTITY": return "standin.tidentity()::numeric(38,0)";
            case "IDENT_CURRENT": return "standin.tident_current(" + A(args, 0) + ")::numeric(38,0)";
            // ERROR_MESSAGE and ERROR_NUMBER are fixed at '' and 0. SQL Server gives the caught
            // error inside a CATCH block and NULL outside one.
            case "ERROR_MESSAGE": return "''::standin.citext";
            case "ERROR_NUMBER": return "0";
            // TRY_CAST and TRY_CONVERT build the same expression as CAST and CONVERT, with nothing
            // that turns a failed conversion into NULL. SQL Server returns NULL when the
            // conversion fails.
            case "CAST": case "TRY_CAST":
                {
                    var (a0, b0) = args[0];
                    int asAt = FindTop(a0, b0, j => t[j].Is("AS"));
                    int ti = asAt + 1;
                    var ty = TypeAt(ref ti);
                    return CastTo(Expr(a0, asAt), ty);
                }
            case "CONVERT": case "TRY_CONVERT":
                {
                    int ti = args[0].a;
                    var ty = TypeAt(ref ti);
                    string x = A(args, 1);
                    if (args.Count > 2)
                    {
                        string style = Expr(args[2].a, args[2].b);
                        string fmt = StyleFormat(style);
                        if (fmt != null)
                        {
                            if (ty.T == ST.NVarChar) return "to_char((" + x + ")::timestamp, " + Catalog.Lit(fmt) + ")::standin.citext";
                            if (ty.T is ST.Date or ST.DateTime or ST.DateTime2) return CastTo("to_timestamp((" + x + ")::text, " + Catalog.Lit(fmt) + ")::timestamp", ty);
                        }
                    }
                    return CastTo(x, ty);
                }
        }
        if (u == "COALESCE" || u == "NULLIF" || u == "ABS" || u == "FLOOR" || u == "POWER" || u == "SQRT" || u == "SIGN" || u == "EXP" || u == "LOG10" || u == "PI")
            return u.ToLowerInvariant() + "(" + string.Join(", ", args.Select(x => Expr(x.a, x.b))) + ")";
        throw new SqlError(195, $"'{name}' is not a recognized built-in function name.");
    }

    string Over(ref int i)
    {
        if (!t[i].Is("OVER")) return "";
        int lp = i + 1, rp = Match(lp);
        var sb = new StringBuilder(" OVER (");
        int p = FindTop(lp + 1, rp, j => t[j].Is("PARTITION"));
        int o = FindTop(lp + 1, rp, j => t[j].Is("ORDER"));
        if (p < rp) sb.Append("PARTITION BY " + string.Join(", ", Split(p + 2, o < rp && o > p ? o : rp).Select(x => Expr(x.a, x.b))) + " ");
        if (o < rp) sb.Append("ORDER BY " + OrderList(o + 2, rp));
        sb.Append(')');
        i = rp + 1;
        return sb.ToString();
    }

    static string StyleFormat(string style) => style.Trim() switch
    {
        "1" => "MM/DD/YY", "101" => "MM/DD/YYYY", "2" => "YY.MM.DD", "102" => "YYYY.MM.DD", "3" => "DD/MM/YY", "103" => "DD/MM/YYYY",
        "4" => "DD.MM.YY", "104" => "DD.MM.YYYY", "5" => "DD-MM-YY", "105" => "DD-MM-YYYY", "10" => "MM-DD-YY", "110" => "MM-DD-YYYY",
        "11" => "YY/MM/DD", "111" => "YYYY/MM/DD", "12" => "YYMMDD", "112" => "YYYYMMDD", "8" => "HH24:MI:SS", "108" => "HH24:MI:SS",
        "20" => "YYYY-MM-DD HH24:MI:SS", "120" => "YYYY-MM-DD HH24:MI:SS", "21" => "YYYY-MM-DD HH24:MI:SS.MS", "121" => "YYYY-MM-DD HH24:MI:SS.MS",
        "23" => "YYYY-MM-DD", "126" => "YYYY-MM-DD\"T\"HH24:MI:SS.MS", "106" => "DD Mon YYYY", "107" => "Mon DD, YYYY", "114" => "HH24:MI:SS:MS",
        _ => null
    };

    /// <summary>Reads a T-SQL type name ([nvarchar](50), decimal(18, 2), varchar(max)).</summary>
    public SqlType TypeAt(ref int i)
    {
        string name = t[i].V; i++;
        string args = "";
        if (t[i].K == TK.LP)
        {
            int m = Match(i);
            args = "(" + string.Join(",", Enumerable.Range(i + 1, m - i - 1).Where(j => t[j].K != TK.Comma).Select(j => t[j].V)) + ")";
            i = m + 1;
        }
        // A string type with no length parses as length 1, so CAST(x AS nvarchar) keeps one
        // character. SQL Server uses a length of 30 in CAST and CONVERT.
        var ty = SqlType.Parse(name + args);
        if (ty == null) throw new SqlError(2715, $"Column, parameter, or variable #1: Cannot find data type {name}.");
        return ty;
    }

    public static string CastTo(string x, SqlType ty)
    {
        switch (ty.T)
        {
            case ST.Int: return "standin.toint(" + x + ")";
            case ST.SmallInt: case ST.TinyInt: case ST.Bit: return "(standin.toint(" + x + "))::smallint";
            case ST.BigInt: return "trunc((" + x + ")::numeric)::bigint";
            case ST.NVarChar:
                return ty.Len > 0 ? "standin.tleft((" + x + ")::text, " + ty.Len + ")" : "((" + x + ")::text)::standin.citext";
            default: return "(" + x + ")::" + ty.PgType();
        }
    }

    // ---------------------------------------------------------------- DML
    public ObjInfo Target;

    public string Insert(int a, int b)
    {
        int i = a + 1;
        if (t[i].Is("INTO")) i++;
        Target = ObjAt(ref i);
        if (t[i].Is("WITH") && t[i + 1].K == TK.LP) i = Match(i + 1) + 1;
        var sb = new StringBuilder("INSERT INTO " + Target.Sql);
        if (t[i].K == TK.LP && !QueryStart(i + 1))
        {
            int m = Match(i);
            sb.Append(" (" + string.Join(", ", Split(i + 1, m).Select(x => { int j = x.a; var p = NameParts(ref j); Typed.TryAdd(p[^1], p[^1]); return Catalog.Q(p[^1]); })) + ")");
            i = m + 1;
        }
        if (t[i].Is("VALUES"))
        {
            i++;
            var rows = new List<string>();
            foreach (var (x, y) in Split(i, b))
            {
                if (t[x].K != TK.LP) throw new SqlError(102, "Incorrect syntax near 'VALUES'.");
                rows.Add("(" + Expr(x + 1, Match(x)) + ")");
            }
            sb.Append(" VALUES " + string.Join(", ", rows));
        }
        else if (t[i].Is("DEFAULT") && t[i + 1].Is("VALUES")) sb.Append(" DEFAULT VALUES");
        else if (QueryStart(i)) sb.Append(' ').Append(Query(i, b));
        else throw new SqlError(102, $"Incorrect syntax near '{t[i].Text}'.");
        return sb.ToString();
    }

    public string Update(int a, int b)
    {
        int i = a + 1;
        // TOP is skipped, so every row that matches the WHERE clause is updated. SQL Server
        // updates at most n rows.
        if (t[i].Is("TOP")) { i++; i = t[i].K == TK.LP ? Match(i) + 1 : i + 1; }
        Target = ObjAt(ref i);
        if (t[i].Is("WITH") && t[i + 1].K == TK.LP) i = Match(i + 1) + 1;
        if (!t[i].Is("SET")) throw new SqlError(102, $"Incorrect syntax near '{t[i].Text}'.");
        i++;
        int setEnd = FindTop(i, b, j => t[j].Is("FROM") || t[j].Is("WHERE") || t[j].Is("OPTION"));
        var sets = new List<string>();
        foreach (var (x, y) in Split(i, setEnd))
        {
            int j = x;
            var p = NameParts(ref j);
            if (!t[j].IsOp("=")) throw new SqlError(102, $"Incorrect syntax near '{t[j].Text}'.");
            Typed.TryAdd(p[^1], p[^1]);
            sets.Add(Catalog.Q(p[^1]) + " = " + Expr(j + 1, y));
        }
        var sb = new StringBuilder("UPDATE " + Target.Sql + " SET " + string.Join(", ", sets));
        i = setEnd;
        if (t[i].Is("FROM")) throw new SqlError(102, "UPDATE ... FROM is not handled by this stand-in.");
        if (t[i].Is("WHERE")) { int e = FindTop(i + 1, b, j => t[j].Is("OPTION")); sb.Append(" WHERE " + Expr(i + 1, e)); }
        return sb.ToString();
    }

    public string Delete(int a, int b)
    {
        int i = a + 1;
        // TOP is skipped, so every row that matches the WHERE clause is deleted. SQL Server
        // deletes at most n rows.
        if (t[i].Is("TOP")) { i++; i = t[i].K == TK.LP ? Match(i) + 1 : i + 1; }
        if (t[i].Is("FROM")) i++;
        Target = ObjAt(ref i);
        if (t[i].Is("WITH") && t[i + 1].K == TK.LP) i = Match(i + 1) + 1;
        var sb = new StringBuilder("DELETE FROM " + Target.Sql);
        if (t[i].Is("FROM")) throw new SqlError(102, "DELETE ... FROM ... JOIN is not handled by this stand-in.");
        if (t[i].Is("WHERE")) { int e = FindTop(i + 1, b, j => t[j].Is("OPTION")); sb.Append(" WHERE " + Expr(i + 1, e)); }
        else if (i < b) throw new SqlError(102, $"Incorrect syntax near '{t[i].Text}'.");
        return sb.ToString();
    }
}
