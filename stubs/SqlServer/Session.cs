// SQL Server stand-in: one client connection. Answers the TDS requests (SQL batches, RPC
// sp_executesql, transaction requests, attention), runs the T-SQL batch (IF/BEGIN/END, variables,
// EXEC) statement by statement on its own PostgreSQL connection and sends the results back.
using System.Data;
using System.Globalization;
using System.Net.Sockets;
using System.Text;
using Npgsql;

namespace SqlServerStandIn;

/// <summary>
/// Keeps one client's TDS state and runs its batches on a PostgreSQL connection. A batch is split
/// into IF, WHILE, BEGIN...END and simple statements, conditions are evaluated as SELECT CASE
/// queries, and results are rewritten as SQL Server result sets. Compared with SQL Server, error
/// handling, TRY/CATCH, several @@ values and result column types are simplified, as noted where
/// they occur.
/// </summary>
sealed class Var { public object Value; public SqlType Type; }

sealed class PgField { public string Name; public uint Table; public short Att; public string TypeName; public int? Prec, Scale, Size; }

sealed class PgResult
{
    public List<PgField> Fields;
    public List<object[]> Rows = new();
    public long Affected = -1;
}

sealed class Stmt
{
    public int A, B;                       // simple statement
    public Stmt Cond; public int CondA, CondB; public Stmt Then, Else;   // IF
    public List<Stmt> Block;               // BEGIN ... END
    public bool IsIf, IsWhile;
}

sealed class ReturnSignal : Exception { }

sealed partial class Session
{
    static int nextSpid = 51;
    public readonly int Spid = Interlocked.Increment(ref nextSpid);
    readonly TcpClient client;
    readonly NetworkStream ns;
    readonly PacketIO io;
    NpgsqlConnection pg, side;
    public string Login = "sa", Host = "localhost", App = "";
    public string Db = "master";
    string loginDb = "master";
    public string CurrentText = "";
    bool fmtOnly, browse, noCount, inRpc;
    int tranCount;
    long tranId;
    long rowCount;
    readonly List<(string schema, string tid)> lockUndo = new();
    readonly HashSet<string> identityInsert = new();
    Dictionary<string, Var> vars = new(StringComparer.OrdinalIgnoreCase);
    TokenWriter w = new();
    (byte token, int status, int cmd, long count)? pending;
    volatile bool attention;
    volatile NpgsqlCommand current;
    bool errorInRequest;

    public Session(TcpClient c)
    {
        client = c;
        ns = c.GetStream();
        io = new PacketIO(ns);
    }

    string DbSchema => Db.ToLowerInvariant();

    /// <summary>Ends this session from another one (ALTER DATABASE ... WITH ROLLBACK IMMEDIATE).</summary>
    public void Kill()
    {
        try { current?.Cancel(); } catch { }
        try { client.Close(); } catch { }
    }

    // ================================================================ connection loop
    public async Task Run()
    {
        var queue = System.Threading.Channels.Channel.CreateUnbounded<(byte, byte, byte[])?>();
        var reader = Task.Run(async () =>
        {
            try
            {
                while (true)
                {
                    var m = await io.ReadMessage(CancellationToken.None);
                    if (m == null) break;
                    if (m.Value.type == 6)
                    {
                        attention = true;
                        try { current?.Cancel(); } catch { }
                    }
                    await queue.Writer.WriteAsync(m.Value);
                }
            }
            catch { }
            queue.Writer.TryWrite(null);
        });
        try
        {
            while (true)
            {
                var m = await queue.Reader.ReadAsync();
                if (m == null) break;
                var (type, status, data) = m.Value;
                if (type == 6)
                {
                    attention = false;
                    var aw = new TokenWriter(); aw.Done(0xFD, 0x20, 0, 0);
                    io.Send(4, aw.ToArray());
                    continue;
                }
                Handle(type, status, data);
            }
        }
        catch (Exception e) { Program.Log($"spid {Spid}: {e.Message}"); }
        finally { Close(); }
    }

    void Close()
    {
        try { if (tranCount > 0) UndoLocks(); } catch { }
        try { Program.Exec("DELETE FROM standin.sessions WHERE spid = " + Spid); } catch { }
        try { pg?.Dispose(); } catch { }
        try { side?.Dispose(); } catch { }
        try { client.Dispose(); } catch { }
    }

    void Handle(byte type, byte status, byte[] data)
    {
        w = new TokenWriter();
        pending = null;
        errorInRequest = false;
        switch (type)
        {
            case 0x12: Prelogin(); return;
            case 0x10: Login7(data); return;
        }
        if ((status & 0x08) != 0 || (status & 0x10) != 0) ResetConnection((status & 0x10) != 0);
        try
        {
            var r = new TdsReader(data);
            switch (type)
            {
                case 1:
                    r.SkipAllHeaders();
                    inRpc = false;
                    if (PacketIO.Trace) Program.Log($"spid {Spid} batch: {Encoding.Unicode.GetString(data, r.P, data.Length - r.P)}");
                    RunBatchSafe(Encoding.Unicode.GetString(data, r.P, data.Length - r.P), null);
                    break;
                case 3:
                    r.SkipAllHeaders();
                    inRpc = true;
                    Rpc(r);
                    break;
                case 0x0E:
                    r.SkipAllHeaders();
                    inRpc = false;
                    TransactionRequest(r);
                    break;
                default:
                    Error(new SqlError(0, $"TDS message type {type} is not handled."));
                    break;
            }
        }
        catch (Exception e) { Error(e); }
        Finish();
    }

    void Finish()
    {
        if (attention)
        {
            attention = false;
            var aw = new TokenWriter(); aw.Done(0xFD, 0x20, 0, 0);
            io.Send(4, aw.ToArray());
            return;
        }
        if (inRpc)
        {
            Flush(true);
            w.B(0x79); w.I32(errorInRequest ? -6 : 0);
            w.Done(0xFE, errorInRequest ? 0x02 : 0, 0xE0, 0);
        }
        else if (pending != null) Flush(false);
        else w.Done(0xFD, errorInRequest ? 0x02 : 0, 0, 0);
        io.Send(4, w.ToArray());
    }

    void Flush(bool more)
    {
        if (pending is { } p) { w.Done(p.token, p.status | (more ? 1 : 0), p.cmd, p.count); pending = null; }
    }

    void StmtDone(int cmd, long count, bool hasCount)
    {
        Flush(true);
        pending = (inRpc ? (byte)0xFF : (byte)0xFD, hasCount && !noCount ? 0x10 : 0, cmd, Math.Max(0, count));
    }

    public void Info(int number, string text)
    {
        Flush(true);
        w.Message(false, number, 0, text, Program.HostName);
    }

    void Error(Exception e)
    {
        SqlError se = e as SqlError ?? Program.MapError(e);
        Program.Log($"spid {Spid} error {se.Number}: {se.Message}");
        if (PacketIO.Trace && e is not SqlError && e is not Npgsql.PostgresException) Program.Log(e.ToString());
        Flush(true);
        w.Message(true, se.Number, se.Class, se.Message, Program.HostName);
        pending = (inRpc ? (byte)0xFF : (byte)0xFD, 0x02, 0, 0);
        errorInRequest = true;
    }

    // ================================================================ login
    void Prelogin()
    {
        // Option 1, encryption, is answered with 2 (not supported), so the connection never
        // switches to TLS, where SQL Server can offer it. Option 0 reports version 15.0.2000.
        var opts = new (byte type, byte[] data)[]
        {
            (0, new byte[] { 15, 0, 0x07, 0xD0, 0, 0 }),
            (1, new byte[] { 2 }),
            (2, new byte[] { 0 }),
            (3, Array.Empty<byte>()),
            (4, new byte[] { 0 }),
        };
        var p = new MemoryStream();
        int off = opts.Length * 5 + 1;
        foreach (var o in opts)
        {
            p.WriteByte(o.type); p.WriteByte((byte)(off >> 8)); p.WriteByte((byte)off);
            p.WriteByte((byte)(o.data.Length >> 8)); p.WriteByte((byte)o.data.Length);
            off += o.data.Length;
        }
        p.WriteByte(0xFF);
        foreach (var o in opts) p.Write(o.data);
        io.Send(4, p.ToArray());
    }

    void Login7(byte[] d)
    {
        var r = new TdsReader(d);
        string Str(int at) { int o = d[at] | (d[at + 1] << 8), n = d[at + 2] | (d[at + 3] << 8); return Encoding.Unicode.GetString(d, o, n * 2); }
        int packetSize = BitConverter.ToInt32(d, 8);
        byte flags3 = d[27];
        Host = Str(36); Login = Str(40); App = Str(48);
        string database = Str(68);
        if (string.IsNullOrEmpty(Login)) Login = "sa";
        try
        {
            pg = Program.OpenPg();
            Program.Exec($"INSERT INTO standin.sessions(spid, dbid, loginame, hostname, program_name) VALUES ({Spid}, 1, {Catalog.Lit(Login)}, {Catalog.Lit(Host)}, {Catalog.Lit(App)}) ON CONFLICT (spid) DO NOTHING");
            string db = string.IsNullOrEmpty(database) ? "master" : database;
            string real = Program.DatabaseName(db);
            if (real == null)
            {
                w.Message(true, 4060, 11, $"Cannot open database \"{db}\" requested by the login. The login failed.", Program.HostName);
                w.Message(true, 18456, 14, $"Login failed for user '{Login}'.", Program.HostName);
                w.Done(0xFD, 0x02, 0, 0);
                io.Send(4, w.ToArray());
                client.Close();
                return;
            }
            SetDb(real, false);
            loginDb = real;
            w.EnvString(1, real, "master");
            w.Message(false, 5701, 0, $"Changed database context to '{real}'.", Program.HostName);
            w.EnvBytes(7, TokenWriter.Collation, Array.Empty<byte>());
            w.EnvString(2, "us_english", "");
            w.Message(false, 5703, 0, "Changed language setting to us_english.", Program.HostName);
            w.LoginAck();
            if ((flags3 & 0x10) != 0) { w.B(0xAE); w.B(0xFF); }   // FEATUREEXTACK: no feature taken
            int ps = packetSize <= 0 ? 4096 : Math.Clamp(packetSize, 512, 32767);
            w.EnvString(4, ps.ToString(), "4096");
            w.Done(0xFD, 0, 0, 0);
            io.Send(4, w.ToArray());
            io.PacketSize = ps;
        }
        catch (Exception e)
        {
            Program.Log("login: " + e);
            w = new TokenWriter();
            w.Message(true, 18456, 14, $"Login failed for user '{Login}'. {e.Message}", Program.HostName);
            w.Done(0xFD, 0x02, 0, 0);
            io.Send(4, w.ToArray());
            client.Close();
        }
    }

    public void SetDb(string name, bool announce)
    {
        string old = Db;
        Db = name;
        Program.Exec(pg, $"SET search_path = {Catalog.Q(name)}, standin");
        if (side != null) Program.Exec(side, $"SET search_path = {Catalog.Q(name)}, standin");
        try { Program.Exec($"UPDATE standin.sessions SET dbid = coalesce((SELECT id FROM standin.databases WHERE schema = {Catalog.Lit(DbSchema)}), 1) WHERE spid = {Spid}"); } catch { }
        if (announce)
        {
            Flush(true);
            w.EnvString(1, name, old);
            w.Message(false, 5701, 0, $"Changed database context to '{name}'.", Program.HostName);
        }
    }

    void ResetConnection(bool keepTran)
    {
        if (!keepTran && tranCount > 0)
        {
            try { Program.Exec(pg, "ROLLBACK"); } catch { }
            UndoLocks();
            tranCount = 0;
        }
        try { Program.Exec(pg, "DISCARD TEMP"); } catch { }
        vars = new(StringComparer.OrdinalIgnoreCase);
        identityInsert.Clear();
        fmtOnly = browse = noCount = false;
        w.EnvBytes(18, Array.Empty<byte>(), Array.Empty<byte>());
        if (!string.Equals(Db, loginDb, StringComparison.OrdinalIgnoreCase))
        {
            var real = Program.DatabaseName(loginDb) ?? "master";
            SetDb(real, false);
        }
    }

    // ================================================================ transactions
    void TransactionRequest(TdsReader r)
    {
        int type = r.U16();
        switch (type)
        {
            case 5:
                {
                    int iso = r.B();
                    // Isolation byte 5 (snapshot) runs as PostgreSQL REPEATABLE READ. Byte 1 (read
                    // uncommitted) and 0 fall to READ COMMITTED, so dirty reads never happen here
                    // as they can on SQL Server.
                    BeginTran(iso switch { 0x03 => "REPEATABLE READ", 0x04 => "SERIALIZABLE", 0x05 => "REPEATABLE READ", _ => "READ COMMITTED" });
                    break;
                }
            case 7: Commit(); break;
            case 8:
                {
                    string name = r.Eof ? "" : r.BVar();
                    // A savepoint name that no SAVE TRANSACTION here recorded rolls back the whole
                    // transaction, where SQL Server refuses it with error 6401 and leaves the
                    // transaction open.
                    if (!string.IsNullOrEmpty(name) && savepoints.Contains(name.ToLowerInvariant())) RollbackTo(name);
                    else Rollback();
                    break;
                }
            case 9: SaveTran(r.BVar()); break;
            // Requests to enlist in or promote to a distributed transaction are refused instead of
            // carried out.
            default: throw new SqlError(0, "Distributed transactions are not handled by this stand-in.");
        }
        StmtDone(0, 0, false);
    }

    readonly HashSet<string> savepoints = new();

    void BeginTran(string iso = "READ COMMITTED")
    {
        if (tranCount == 0)
        {
            Program.Exec(pg, "BEGIN ISOLATION LEVEL " + iso);
            tranId++;
            Flush(true);
            w.EnvBytes(8, BitConverter.GetBytes(tranId), Array.Empty<byte>());
        }
        tranCount++;
    }

    void Commit()
    {
        if (tranCount == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        tranCount--;
        if (tranCount > 0) return;
        try { Program.Exec(pg, "COMMIT"); }
        finally
        {
            lockUndo.Clear(); savepoints.Clear();
            Flush(true);
            w.EnvBytes(9, Array.Empty<byte>(), BitConverter.GetBytes(tranId));
        }
    }

    void Rollback()
    {
        if (tranCount == 0) throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        tranCount = 0;
        try { Program.Exec(pg, "ROLLBACK"); }
        finally
        {
            UndoLocks(); savepoints.Clear();
            Flush(true);
            w.EnvBytes(10, Array.Empty<byte>(), BitConverter.GetBytes(tranId));
        }
    }

    void SaveTran(string name)
    {
        if (tranCount == 0) throw new SqlError(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.");
        Program.Exec(pg, "SAVEPOINT " + Catalog.Q("sp_" + name));
        savepoints.Add(name.ToLowerInvariant());
    }

    void RollbackTo(string name) => Program.Exec(pg, "ROLLBACK TO SAVEPOINT " + Catalog.Q("sp_" + name));

    void UndoLocks()
    {
        if (lockUndo.Count == 0) return;
        try
        {
            foreach (var g in lockUndo.GroupBy(x => x.schema))
                Program.Exec($"DELETE FROM {g.Key}.{Catalog.Q("lock")} WHERE ctid = ANY('{{{string.Join(",", g.Select(x => "\"" + x.tid + "\""))}}}'::tid[])");
        }
        catch (Exception e) { Program.Log("undo locks: " + e.Message); }
        lockUndo.Clear();
    }

    NpgsqlConnection Side()
    {
        if (side == null)
        {
            side = Program.OpenPg();
            Program.Exec(side, $"SET search_path = {Catalog.Q(Db)}, standin");
        }
        return side;
    }

    // ================================================================ RPC
    void Rpc(TdsReader r)
    {
        while (!r.Eof)
        {
            int nameLen = r.U16();
            string proc;
            if (nameLen == 0xFFFF)
            {
                int id = r.U16();
                proc = id switch { 10 => "sp_executesql", 13 => "sp_prepexec", 12 => "sp_execute", 11 => "sp_prepare", 15 => "sp_unprepare", _ => "proc" + id };
            }
            else proc = r.Uni(nameLen);
            r.U16();
            var ps = new List<ParamValue>();
            while (!r.Eof && r.PeekByte() != 0xFF && r.PeekByte() != 0x80) ps.Add(r.Param());
            if (!r.Eof) r.B();
            try
            {
                string pn = proc.ToLowerInvariant();
                int dot = pn.LastIndexOf('.'); if (dot >= 0) pn = pn.Substring(dot + 1);
                if (pn == "sp_executesql")
                {
                    string text = ps[0].Value as string ?? "";
                    if (PacketIO.Trace) Program.Log($"spid {Spid} rpc: {text}");
                    var v = new Dictionary<string, Var>(StringComparer.OrdinalIgnoreCase);
                    int k = 0;
                    foreach (var p in ps.Skip(2))
                    {
                        string n = string.IsNullOrEmpty(p.Name) ? DeclaredName(ps.Count > 1 ? ps[1].Value as string : null, k) : p.Name;
                        v[n] = new Var { Value = p.Value, Type = p.Type };
                        k++;
                    }
                    if (ps.Count > 1 && ps[1].Value is string decl) DeclareMissing(decl, v);
                    RunBatchSafe(text, v);
                }
                else
                {
                    var args = ps.Select(p => (p.Name, (object)p.Value)).ToList();
                    CallProc(pn, args);
                }
            }
            catch (ReturnSignal) { }
            catch (Exception e) { Error(e); }
        }
    }

    static string DeclaredName(string decl, int k)
    {
        if (decl == null) return "@p" + k;
        var names = decl.Split(',').Select(x => x.Trim().Split(' ')[0]).Where(x => x.StartsWith("@")).ToList();
        return k < names.Count ? names[k] : "@p" + k;
    }

    static void DeclareMissing(string decl, Dictionary<string, Var> v)
    {
        foreach (var part in decl.Split(','))
        {
            var n = part.Trim().Split(' ')[0];
            if (n.StartsWith("@") && !v.ContainsKey(n)) v[n] = new Var();
        }
    }

    // ================================================================ batches
    void RunBatchSafe(string text, Dictionary<string, Var> v)
    {
        var saveVars = vars;
        // SET options given inside sp_executesql last only as long as it runs
        bool f = fmtOnly, br = browse, nc = noCount;
        if (v != null) vars = v;
        // Any error ends the rest of the batch here. On SQL Server, errors such as a key violation
        // end only their statement, and the batch goes on.
        try { RunBatch(text); }
        catch (ReturnSignal) { }
        catch (Exception e) { Error(e); }
        finally { if (v != null) { vars = saveVars; fmtOnly = f; browse = br; noCount = nc; } }
    }

    public void RunBatch(string text)
    {
        var toks = Lexer.Lex(text);
        var saveText = CurrentText; var saveToks = T;
        CurrentText = text; T = toks;
        try
        {
            int i = 0;
            var stmts = new List<Stmt>();
            while (T[i].K != TK.End)
            {
                if (T[i].K == TK.Semi) { i++; continue; }
                stmts.Add(ParseStmt(ref i, T.Count - 1));
            }
            foreach (var st in stmts) Exec(st);
        }
        finally { CurrentText = saveText; T = saveToks; }
    }

    List<Tok> T;

    Tok At(int i) => T[Math.Min(i, T.Count - 1)];

    Stmt ParseStmt(ref int i, int b)
    {
        while (At(i).K == TK.Semi) i++;
        var k = At(i);
        if (k.Is("IF") || k.Is("WHILE"))
        {
            var st = new Stmt { IsIf = k.Is("IF"), IsWhile = k.Is("WHILE"), CondA = i + 1 };
            int e = CondEnd(i + 1, b);
            st.CondB = e;
            i = e;
            st.Then = ParseStmt(ref i, b);
            while (At(i).K == TK.Semi && At(i + 1).Is("ELSE")) i++;
            if (st.IsIf && At(i).Is("ELSE")) { i++; st.Else = ParseStmt(ref i, b); }
            return st;
        }
        if (k.Is("BEGIN") && !(At(i + 1).Is("TRAN") || At(i + 1).Is("TRANSACTION") || At(i + 1).Is("DISTRIBUTED")))
        {
            // TRY and CATCH are read as plain blocks. An error inside BEGIN TRY is not handed to
            // the CATCH block, and a BEGIN CATCH block runs after its TRY block even when nothing
            // failed, unlike SQL Server.
            bool tryBlock = At(i + 1).Is("TRY") || At(i + 1).Is("CATCH");
            i += tryBlock ? 2 : 1;
            var st = new Stmt { Block = new List<Stmt>() };
            while (!At(i).Is("END") && At(i).K != TK.End)
            {
                if (At(i).K == TK.Semi) { i++; continue; }
                st.Block.Add(ParseStmt(ref i, b));
            }
            if (At(i).Is("END")) { i++; if (At(i).Is("TRY") || At(i).Is("CATCH")) i++; }
            return st;
        }
        int end = StmtEnd(i, b);
        var s = new Stmt { A = i, B = end };
        i = end;
        return s;
    }

    int CondEnd(int a, int b)
    {
        int d = 0;
        for (int j = a; j < b; j++)
        {
            if (T[j].K == TK.LP) d++;
            else if (T[j].K == TK.RP) d--;
            else if (d == 0 && j > a && T[j].K == TK.Word && (T[j].Is("BEGIN") || StartsStmt(j, a))) return j;
        }
        return b;
    }

    static readonly HashSet<string> AlwaysStart = new(StringComparer.OrdinalIgnoreCase)
    {
        "CREATE","TRUNCATE","USE","DBCC","EXEC","EXECUTE","BACKUP","RESTORE","DECLARE","PRINT","RECONFIGURE","IF","WHILE","RETURN",
        "RAISERROR","GO","KILL","CHECKPOINT","BEGIN","COMMIT","SAVE","GRANT","WAITFOR","BREAK","CONTINUE"
    };

    bool StartsStmt(int j, int first)
    {
        var k = T[j];
        if (k.K != TK.Word) return false;
        string f = T[first].V.ToUpperInvariant();
        string prev = j > 0 ? T[j - 1].V.ToUpperInvariant() : "";
        string next = T[Math.Min(j + 1, T.Count - 1)].V.ToUpperInvariant();
        switch (k.V.ToUpperInvariant())
        {
            case "SELECT":
                if (prev is "UNION" or "ALL" or "EXCEPT" or "INTERSECT" or "DISTINCT") return false;
                if (f == "INSERT") { for (int x = first; x < j; x++) if (T[x].Is("SELECT") || T[x].Is("VALUES")) return true; return false; }
                if (f == "WITH") { for (int x = first; x < j; x++) if (T[x].Is("SELECT") && Depth(first, x) == 0) return true; return false; }
                return true;
            case "INSERT": case "UPDATE": case "DELETE":
                return !((f is "CREATE" or "ALTER" or "GRANT" or "REVOKE" or "DENY") && prev is "ON" or "FOR" or "," or "AFTER" or "INSTEAD" or "OF");
            case "SET":
                if (f == "UPDATE" || f == "ALTER") { for (int x = first; x < j; x++) if (T[x].Is("SET") && Depth(first, x) == 0) return true; return false; }
                return true;
            case "ROLLBACK": return prev != "WITH";
            case "ALTER": return next is "TABLE" or "DATABASE" or "VIEW" or "INDEX" or "PROCEDURE" or "PROC" or "FUNCTION" or "TRIGGER" or "LOGIN";
            case "DROP": return next is "TABLE" or "VIEW" or "INDEX" or "DATABASE" or "PROCEDURE" or "PROC" or "FUNCTION" or "TRIGGER" or "STATISTICS" or "SCHEMA";
            default: return AlwaysStart.Contains(k.V);
        }
    }

    int Depth(int a, int x)
    {
        int d = 0;
        for (int i = a; i < x; i++) { if (T[i].K == TK.LP) d++; else if (T[i].K == TK.RP) d--; }
        return d;
    }

    int StmtEnd(int a, int b)
    {
        var f = T[a];
        if ((f.Is("CREATE") || f.Is("ALTER")) && (At(a + 1).Is("VIEW") || At(a + 1).Is("PROCEDURE") || At(a + 1).Is("PROC") || At(a + 1).Is("FUNCTION") || At(a + 1).Is("TRIGGER")))
            return b;
        int d = 0, caseDepth = 0;
        for (int j = a + 1; j < b; j++)
        {
            var k = T[j];
            if (k.K == TK.LP) { d++; continue; }
            if (k.K == TK.RP) { d--; continue; }
            if (d != 0) continue;
            if (k.K == TK.Semi) return j;
            if (k.Is("CASE")) { caseDepth++; continue; }
            if (k.Is("END")) { if (caseDepth > 0) { caseDepth--; continue; } return j; }
            if (k.Is("ELSE") && caseDepth == 0) return j;
            if (caseDepth == 0 && StartsStmt(j, a)) return j;
        }
        return b;
    }

    void Exec(Stmt st)
    {
        if (attention) throw new SqlError(3617, "Query cancelled.", 25);
        if (st.Block != null) { foreach (var x in st.Block) Exec(x); return; }
        if (st.IsIf)
        {
            if (Truth(st.CondA, st.CondB)) Exec(st.Then);
            else if (st.Else != null) Exec(st.Else);
            return;
        }
        if (st.IsWhile)
        {
            int guard = 0;
            while (Truth(st.CondA, st.CondB) && guard++ < 100000) Exec(st.Then);
            return;
        }
        if (st.A >= st.B) return;
        Simple(st.A, st.B);
    }

    bool Truth(int a, int b)
    {
        var tr = new Translator(T, this);
        var v = Scalar("SELECT CASE WHEN " + tr.Expr(a, b) + " THEN 1 ELSE 0 END");
        return Convert.ToInt32(v) == 1;
    }

    object Scalar(string sql)
    {
        var r = Pg(sql);
        return r.Rows.Count > 0 && r.Rows[0].Length > 0 ? r.Rows[0][0] : null;
    }

    // ================================================================ variables
    public string VarSql(string name)
    {
        switch (name.ToUpperInvariant())
        {
            // @@IDENTITY reads PostgreSQL lastval(), the last value taken from any sequence in
            // this PostgreSQL session, so a sequence used outside an identity column changes it
            // too; before any sequence is used it gives NULL.
            case "@@IDENTITY": return "standin.tidentity()::numeric(38,0)";
            case "@@ROWCOUNT": return rowCount.ToString(CultureInfo.InvariantCulture);
            case "@@TRANCOUNT": return tranCount.ToString(CultureInfo.InvariantCulture);
            case "@@SPID": return "(" + Spid + ")::smallint";
            case "@@VERSION": return Catalog.Lit("Microsoft SQL Server 2019 (RTM) - 15.0.2000.5 (X64) stand-in on PostgreSQL") + "::standin.citext";
            case "@@SERVERNAME": return Catalog.Lit(Program.HostName) + "::standin.citext";
            case "@@SERVICENAME": return "'MSSQLSERVER'::standin.citext";
            // @@ERROR is always 0 and @@FETCH_STATUS always -1, and @@OPTIONS, @@DBTS and
            // @@DATEFIRST are fixed. SQL Server reports the last error, the last cursor fetch and
            // the session settings.
            case "@@ERROR": return "0";
            case "@@FETCH_STATUS": return "-1";
            case "@@LANGUAGE": return "'us_english'::standin.citext";
            case "@@DATEFIRST": return "7";
            case "@@MAX_PRECISION": return "38";
            case "@@OPTIONS": return "0";
            case "@@DBTS": return "0";
        }
        if (!vars.TryGetValue(name, out var v)) throw new SqlError(137, $"Must declare the scalar variable \"{name}\".", 15);
        return Literal(v.Value, v.Type);
    }

    public static string Literal(object v, SqlType ty = null)
    {
        switch (v)
        {
            case null: case DBNull: return "NULL";
            case string s: return Catalog.Lit(s);
            case bool b: return b ? "1" : "0";
            case byte or short or int or long or sbyte or ushort or uint or ulong: return Convert.ToString(v, CultureInfo.InvariantCulture);
            case decimal d: return d.ToString(CultureInfo.InvariantCulture);
            case double d: return double.IsFinite(d) ? d.ToString("R", CultureInfo.InvariantCulture) : "NULL";
            case float f: return ((double)f).ToString("R", CultureInfo.InvariantCulture);
            case DateTime dt:
                return ty?.T == ST.Date ? "'" + dt.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) + "'" : "'" + dt.ToString("yyyy-MM-dd HH:mm:ss.fffffff", CultureInfo.InvariantCulture) + "'";
            case DateOnly d: return "'" + d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) + "'";
            case TimeOnly to: return "'" + to.ToString("HH:mm:ss.fffffff", CultureInfo.InvariantCulture) + "'";
            // Only the DateTime part is written, so the offset of a DateTimeOffset value is
            // dropped, where a SQL Server datetimeoffset keeps it.
            case DateTimeOffset o: return "'" + o.DateTime.ToString("yyyy-MM-dd HH:mm:ss.fffffff", CultureInfo.InvariantCulture) + "'";
            case TimeSpan ts: return "'" + ts.ToString("c", CultureInfo.InvariantCulture) + "'";
            case byte[] bin: return "'\\x" + Convert.ToHexString(bin) + "'::bytea";
            case Guid g: return "'" + g + "'::uuid";
        }
        return Catalog.Lit(Convert.ToString(v, CultureInfo.InvariantCulture));
    }

    object Eval(string expr) => Scalar("SELECT " + expr);

    // ================================================================ PostgreSQL
    public PgResult Pg(string sql, bool schemaOnly = false, NpgsqlConnection conn = null)
    {
        conn ??= pg;
        if (PacketIO.Trace) Program.Log($"spid {Spid} pg: {sql}");
        bool sp = tranCount > 0 && conn == pg;
        if (sp) Program.Exec(conn, "SAVEPOINT standin_stmt");
        var res = new PgResult();
        try
        {
            using var cmd = new NpgsqlCommand(sql, conn) { CommandTimeout = 0 };
            current = cmd;
            using var r = cmd.ExecuteReader(schemaOnly ? CommandBehavior.SchemaOnly : CommandBehavior.Default);
            if (r.FieldCount > 0)
            {
                res.Fields = r.GetColumnSchema().Select(c => new PgField
                {
                    Name = c.ColumnName, Table = c.TableOID, Att = c.ColumnAttributeNumber ?? 0, TypeName = c.DataTypeName,
                    Prec = c.NumericPrecision, Scale = c.NumericScale, Size = c.ColumnSize
                }).ToList();
                if (!schemaOnly)
                    while (r.Read())
                    {
                        var row = new object[r.FieldCount];
                        for (int i = 0; i < row.Length; i++)
                        {
                            try { row[i] = r.GetValue(i); }
                            catch (Exception) { row[i] = r.IsDBNull(i) ? DBNull.Value : r.GetFieldValue<string>(i); }
                        }
                        res.Rows.Add(row);
                    }
            }
            while (r.NextResult()) { }
            res.Affected = r.RecordsAffected;
        }
        catch
        {
            current = null;
            if (sp) { try { Program.Exec(conn, "ROLLBACK TO SAVEPOINT standin_stmt"); } catch { } }
            throw;
        }
        current = null;
        if (sp) Program.Exec(conn, "RELEASE SAVEPOINT standin_stmt");
        return res;
    }

    /// <summary>Sends a PostgreSQL result set as a SQL Server one.</summary>
    void SendRows(PgResult r, Translator tr)
    {
        var cols = Describe(r, tr, out var tables);
        Flush(true);
        w.ColMetadata(cols);
        if (browse)
        {
            w.TabName(tables);
            w.ColInfo(cols);
        }
        foreach (var row in r.Rows) w.Row(cols, row);
        rowCount = r.Rows.Count;
        StmtDone(0xC1, r.Rows.Count, true);
    }

    /// <summary>The rows of a single table, with its primary key among the columns, in key order.</summary>
    void KeyOrder(PgResult r)
    {
        var tab = r.Fields?.Select(f => f.Table).Where(o => o != 0).Distinct().ToList();
        if (tab == null || tab.Count != 1 || r.Rows.Count < 2 || !Catalog.Tables(pg, tab).TryGetValue(tab[0], out var tm)) return;
        var keys = Enumerable.Range(0, r.Fields.Count).Where(i => tm.Cols.TryGetValue(r.Fields[i].Att, out var c) && c.Key).ToList();
        if (keys.Count == 0) return;
        var o = r.Rows.OrderBy(x => x[keys[0]], Comparer<object>.Default);
        foreach (int k in keys.Skip(1)) o = o.ThenBy(x => x[k], Comparer<object>.Default);
        var rows = o.ToList();
        r.Rows.Clear();
        r.Rows.AddRange(rows);
    }

    public List<OutCol> Describe(PgResult r, Translator tr, out List<string> tables)
    {
        var metas = Catalog.Tables(pg, r.Fields.Select(f => f.Table));
        tables = new List<string>();
        var tableIdx = new Dictionary<uint, int>();
        var cols = new List<OutCol>();
        for (int i = 0; i < r.Fields.Count; i++)
        {
            var f = r.Fields[i];
            ColMeta cm = null;
            TableMeta tm = null;
            if (f.Table != 0 && metas.TryGetValue(f.Table, out tm)) tm.Cols.TryGetValue(f.Att, out cm);
            var c = new OutCol();
            string pn = f.Name ?? "";
            if (pn.StartsWith("__nn")) c.Name = "";
            else if (tr != null && tr.Aliases.TryGetValue(pn, out var al)) c.Name = al;
            else if (cm != null && cm.PgName == pn) c.Name = cm.Name;
            else if (tr != null && tr.Typed.TryGetValue(pn, out var ty)) c.Name = ty;
            else c.Name = pn;
            if (cm != null)
            {
                c.Type = cm.Decl ?? FromField(f);
                // A NOT NULL column is still reported nullable when any returned value is null, so
                // the flag can change with the data, which SQL Server takes from the schema alone.
                c.Nullable = !cm.NotNull || r.Rows.Any(x => x[i] is null or DBNull);
                c.Identity = cm.Identity;
                c.Key = cm.Key;
                c.Expression = false;
                c.BaseName = cm.Name;
                if (!tableIdx.TryGetValue(f.Table, out int ti)) { tables.Add(tm.Name); ti = tables.Count; tableIdx[f.Table] = ti; }
                c.Table = ti;
            }
            else c.Type = FromField(f);
            c.Open = c.Expression && ((c.Type.T == ST.Decimal && c.Type.Scale == 255) || (c.Type.T == ST.NVarChar && c.Type.Len == 0));
            Settle(c, r.Rows, i);
            cols.Add(c);
        }
        return cols;
    }

    static SqlType FromField(PgField f)
    {
        string tn = f.TypeName ?? "text";
        int dot = tn.IndexOf('.'); if (dot >= 0) tn = tn.Substring(dot + 1);
        if (tn == "numeric" && f.Prec.HasValue) return new SqlType(ST.Decimal, 0, (byte)Math.Min(38, f.Prec.Value), (byte)(f.Scale ?? 0));
        if ((tn == "character varying" || tn == "character") && f.Size is > 0) return new SqlType(ST.NVarChar, f.Size.Value);
        return Catalog.FromPg(tn);
    }

    /// <summary>Fixes the types whose size the values decide (numeric without scale, text, bigint expressions).</summary>
    static void Settle(OutCol c, List<object[]> rows, int i)
    {
        // Types here follow the returned values. An unscaled numeric takes precision 38 and the
        // largest scale found, at most 20. Text without a length becomes nvarchar(4000), or
        // nvarchar(max) past 4000 characters. A bigint expression becomes int when every value
        // fits. SQL Server fixes a column's type from the query, whatever rows come back.
        var t = c.Type;
        if (t.T == ST.Decimal && t.Scale == 255)
        {
            int scale = 0;
            foreach (var r in rows) if (r[i] is decimal d) scale = Math.Max(scale, (decimal.GetBits(d)[3] >> 16) & 0xFF);
            c.Type = new SqlType(ST.Decimal, 0, 38, (byte)Math.Min(scale, 20));
        }
        else if (t.T == ST.NVarChar)
        {
            int max = 0;
            foreach (var r in rows) if (r[i] is string s && s.Length > max) max = s.Length;
            if (t.Len == 0) c.Type = new SqlType(ST.NVarChar, max > 4000 ? -1 : 4000, decl: t.Decl);
            else if (t.Len > 0 && max > 4000) c.Type = new SqlType(ST.NVarChar, -1, decl: t.Decl);
            else if (t.Len > 0 && max > t.Len) c.Type = new SqlType(ST.NVarChar, Math.Min(4000, Math.Max(max, t.Len)), decl: t.Decl);
        }
        else if (t.T == ST.VarBinary && t.Len > 0)
        {
            foreach (var r in rows) if (r[i] is byte[] b && b.Length > 8000) { c.Type = new SqlType(ST.VarBinary, -1, decl: t.Decl); break; }
        }
        else if (t.T == ST.BigInt && c.Expression)
        {
            bool fits = true;
            foreach (var r in rows) if (r[i] is long l && (l > int.MaxValue || l < int.MinValue)) { fits = false; break; }
            if (fits) c.Type = new SqlType(ST.Int);
        }
    }
}

