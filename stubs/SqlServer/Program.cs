// SQL Server stand-in: a plain stand-in for the whole SQL Server engine, for this program only. It
// listens on loopback (TCP 1433 for TDS, UDP 1434 for SSRP so that ".\NAME" data sources resolve),
// accepts any SQL login, and runs what SqlClient sends on PostgreSQL 15 (see start.sh).
using System.Collections.Concurrent;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.RegularExpressions;
using Npgsql;

namespace SqlServerStandIn;

/// <summary>
/// Each connection gets its own Session, and no login is checked. Unlike SQL Server, all data lives
/// in one PostgreSQL database, with the four system databases kept as schemas of it beside the user
/// ones.
/// </summary>
static class Program
{
    public static string PgConn = "Host=127.0.0.1;Port=54329;Username=postgres;Database=sqlserver";
    public static string DataDir = "/tmp/sqlserver-standin/data";
    public static string HostName = Environment.MachineName;
    static int port = 1433;
    static long ids;
    static readonly ConcurrentDictionary<Session, bool> sessions = new();
    static readonly object logGate = new();

    public static int NextId() => (int)Interlocked.Increment(ref ids);

    public static void Log(string s)
    {
        lock (logGate) Console.WriteLine($"{DateTime.Now:HH:mm:ss.fff} {s}");
    }

    static async Task<int> Main(string[] args)
    {
        for (int i = 0; i + 1 < args.Length; i++)
        {
            if (args[i] == "--pg") PgConn = args[++i];
            else if (args[i] == "--data") DataDir = args[++i];
            else if (args[i] == "--port") port = int.Parse(args[++i]);
        }
        DataDir = Path.GetFullPath(DataDir);
        Directory.CreateDirectory(DataDir);
        var csb = new NpgsqlConnectionStringBuilder(PgConn) { Pooling = true, MaxPoolSize = 500, IncludeErrorDetail = true, Timeout = 30, CommandTimeout = 0 };
        string dbName = csb.Database ?? "sqlserver";
        PgConn = csb.ConnectionString;
        var admin = new NpgsqlConnectionStringBuilder(PgConn) { Database = "postgres", Pooling = false };
        using (var c = new NpgsqlConnection(admin.ConnectionString))
        {
            c.Open();
            using var cmd = new NpgsqlCommand("SELECT 1 FROM pg_database WHERE datname = @n", c);
            cmd.Parameters.AddWithValue("n", dbName);
            if (cmd.ExecuteScalar() == null)
                Exec(c, $"CREATE DATABASE {Catalog.Q(dbName)} TEMPLATE template0 ENCODING 'UTF8'");
        }
        using (var c = new NpgsqlConnection(new NpgsqlConnectionStringBuilder(PgConn) { Pooling = false }.ConnectionString))
        {
            c.Open();
            Exec(c, Catalog.Bootstrap);
            c.ReloadTypes();
            Exec(c, @"CREATE OR REPLACE FUNCTION standin.tidentity() RETURNS numeric LANGUAGE plpgsql VOLATILE AS $$
                      BEGIN RETURN lastval(); EXCEPTION WHEN others THEN RETURN NULL; END $$;
                      CREATE OR REPLACE FUNCTION standin.tident_current(n text) RETURNS numeric LANGUAGE plpgsql STABLE AS $$
                      DECLARE o int := standin.object_id(n); a text;
                      BEGIN
                        SELECT attname INTO a FROM pg_attribute WHERE attrelid = o::oid AND attidentity <> '';
                        IF a IS NULL THEN RETURN NULL; END IF;
                        RETURN pg_sequence_last_value(pg_get_serial_sequence(o::oid::regclass::text, a));
                      END $$;");
            int id = 1;
            foreach (var sys in new[] { "master", "tempdb", "model", "msdb" })
            {
                Exec(c, $@"INSERT INTO standin.databases(id, name, schema, datafile, logfile, logical) VALUES ({id}, '{sys}', '{sys}',
                          {Catalog.Lit(Path.Combine(DataDir, sys + ".mdf"))}, {Catalog.Lit(Path.Combine(DataDir, sys + "log.ldf"))}, '{sys}') ON CONFLICT DO NOTHING;
                          CREATE SCHEMA IF NOT EXISTS {sys};");
                id++;
            }
            Exec(c, "SELECT setval('standin.databases_id_seq', greatest(4, (SELECT max(id) FROM standin.databases)))");
            Exec(c, "SET search_path = standin; " + Catalog.SystemObjects);
            foreach (var v in Catalog.CatalogColumns)
            {
                var sb = new StringBuilder();
                foreach (var col in v.Skip(1))
                {
                    int sp = col.IndexOf(' ');
                    string name = col.Substring(0, sp), decl = col.Substring(sp + 1);
                    sb.Append($"COMMENT ON COLUMN {v[0]}.{Catalog.Q(name)} IS {Catalog.Lit(name + "\t" + decl)};");
                }
                Exec(c, sb.ToString());
            }
        }
        Log($"SQL Server stand-in on 127.0.0.1:{port} (PostgreSQL database {dbName}, data folder {DataDir})");
        var listeners = new List<TcpListener>();
        foreach (var ip in new[] { IPAddress.Loopback, IPAddress.IPv6Loopback })
        {
            try { var l = new TcpListener(ip, port); l.Start(); listeners.Add(l); }
            catch (Exception e) { if (ip.Equals(IPAddress.Loopback)) { Log("cannot listen: " + e.Message); return 1; } }
        }
        _ = Task.Run(() => Ssrp(IPAddress.Loopback));
        _ = Task.Run(() => Ssrp(IPAddress.IPv6Loopback));
        await Task.WhenAll(listeners.Select(Accept));
        return 0;
    }

    static async Task Accept(TcpListener l)
    {
        while (true)
        {
            var client = await l.AcceptTcpClientAsync();
            client.NoDelay = true;
            var s = new Session(client);
            sessions[s] = true;
            _ = Task.Run(async () => { try { await s.Run(); } finally { sessions.TryRemove(s, out _); } });
        }
    }

    /// <summary>SQL Server Resolution Protocol: tells the client the TCP port of any named instance.</summary>
    static async Task Ssrp(IPAddress ip)
    {
        try
        {
            using var u = new UdpClient(new IPEndPoint(ip, 1434));
            while (true)
            {
                var r = await u.ReceiveAsync();
                if (r.Buffer.Length == 0) continue;
                byte kind = r.Buffer[0];
                // Every request gets back one instance on the TCP port, named as asked for a
                // single-instance query (type 4) and SQLEXPRESS otherwise, with a fixed version
                // string. SQL Server Browser reports only installed instances and gives no answer
                // for an unknown name.
                string inst = kind == 4 && r.Buffer.Length > 1 ? Encoding.ASCII.GetString(r.Buffer, 1, r.Buffer.Length - 1).TrimEnd('\0') : "SQLEXPRESS";
                if (kind is not (2 or 3 or 4)) continue;
                string txt = $"ServerName;{HostName};InstanceName;{inst};IsClustered;No;Version;15.0.2000.5;tcp;{port};;";
                var body = Encoding.ASCII.GetBytes(txt);
                var resp = new byte[3 + body.Length];
                resp[0] = 5; resp[1] = (byte)body.Length; resp[2] = (byte)(body.Length >> 8);
                body.CopyTo(resp, 3);
                await u.SendAsync(resp, resp.Length, r.RemoteEndPoint);
            }
        }
        catch (Exception e) { Log($"SSRP on {ip}: {e.Message}"); }
    }

    public static NpgsqlConnection OpenPg()
    {
        var c = new NpgsqlConnection(PgConn);
        c.Open();
        string tz = TimeZoneInfo.Local.HasIanaId ? TimeZoneInfo.Local.Id : "UTC";
        Exec(c, $"SET standin.datadir = {Catalog.Lit(DataDir.TrimEnd('/') + "/")}; SET standin.host = {Catalog.Lit(HostName)}; " +
                $"SET DateStyle = 'ISO, MDY'; SET TimeZone = {Catalog.Lit(tz)}; SET client_min_messages = warning; SET search_path = master, standin");
        return c;
    }

    public static void Exec(NpgsqlConnection c, string sql)
    {
        using var cmd = new NpgsqlCommand(sql, c) { CommandTimeout = 0 };
        cmd.ExecuteNonQuery();
    }

    /// <summary>Runs a statement on a connection of its own (outside any session transaction).</summary>
    public static void Exec(string sql)
    {
        using var c = new NpgsqlConnection(PgConn);
        c.Open();
        Exec(c, sql);
    }

    /// <summary>The name a database was created with, or null when there is none.</summary>
    public static string DatabaseName(string name)
    {
        if (name == null) return null;
        using var c = new NpgsqlConnection(PgConn);
        c.Open();
        using var cmd = new NpgsqlCommand("SELECT name FROM standin.databases WHERE schema = lower(@n)", c);
        cmd.Parameters.AddWithValue("n", name.Trim());
        return cmd.ExecuteScalar() as string;
    }

    /// <summary>ALTER DATABASE ... WITH ROLLBACK IMMEDIATE: the other sessions in that database are ended.</summary>
    public static void KillSessionsIn(string db, Session me)
    {
        var killed = sessions.Keys.Where(s => s != me && string.Equals(s.Db, db, StringComparison.OrdinalIgnoreCase)).ToList();
        foreach (var s in killed) s.Kill();
        // As on SQL Server, the statement returns once those sessions are rolled back and gone.
        for (int i = 0; i < 100 && killed.Any(sessions.ContainsKey); i++) Thread.Sleep(100);
    }

    public static SqlError MapError(Exception e)
    {
        if (e is SqlError se) return se;
        if (e is PostgresException p)
        {
            string m = p.MessageText;
            string q(string pattern) { var x = Regex.Match(m, pattern); return x.Success ? x.Groups[1].Value : "?"; }
            switch (p.SqlState)
            {
                case "42P01": return new SqlError(208, $"Invalid object name '{q("relation \"([^\"]+)\"")}'.");
                case "42703": return new SqlError(207, $"Invalid column name '{q("column \"?([^\" ]+)\"? does not exist")}'.");
                case "23505":
                    return p.ConstraintName != null && p.ConstraintName.StartsWith("pk")
                        ? new SqlError(2627, $"Violation of PRIMARY KEY constraint '{p.ConstraintName}'. Cannot insert duplicate key in object 'dbo.{p.TableName}'. {p.Detail}", 14)
                        : new SqlError(2601, $"Cannot insert duplicate key row in object 'dbo.{p.TableName}' with unique index '{p.ConstraintName}'. {p.Detail}", 14);
                case "23502": return new SqlError(515, $"Cannot insert the value NULL into column '{p.ColumnName}', table '{p.TableName}'; column does not allow nulls. INSERT fails.");
                case "42P07": return new SqlError(2714, $"There is already an object named '{q("\"([^\"]+)\"")}' in the database.");
                case "42701": return new SqlError(2705, $"Column names in each table must be unique. Column name '{q("\"([^\"]+)\"")}' is specified more than once.");
                case "22001": return new SqlError(8152, "String or binary data would be truncated.");
                case "22003": return new SqlError(8115, "Arithmetic overflow error converting expression to data type numeric.");
                case "22012": return new SqlError(8134, "Divide by zero error encountered.");
                case "22P02": case "22007": case "22008": return new SqlError(245, $"Conversion failed ({m}).");
                case "42601": return new SqlError(102, $"Incorrect syntax ({m}).", 15);
                case "42883": return new SqlError(402, $"The data types are incompatible ({m}).");
                case "42804": return new SqlError(206, $"Operand type clash ({m}).");
                case "42803": return new SqlError(8120, $"Column is invalid in the select list because it is not contained in either an aggregate function or the GROUP BY clause ({m}).");
                case "40P01": return new SqlError(1205, "Transaction was deadlocked on lock resources with another process and has been chosen as the deadlock victim. Rerun the transaction.", 13);
                case "57014": return new SqlError(0, "Operation cancelled by user.", 11);
                case "3F000": return new SqlError(911, $"Database '{q("schema \"([^\"]+)\"")}' does not exist. Make sure that the name is entered correctly.");
                case "25P02": return new SqlError(3930, "The current transaction cannot be committed and cannot support operations that write to the log file. Roll back the transaction.");
                case "55P03": return new SqlError(1222, "Lock request time out period exceeded.");
                case "2BP01": return new SqlError(3729, $"Cannot drop or alter the object because other objects depend on it ({m}).");
            }
            // PostgreSQL errors with no mapping above, like any other exception, come back as
            // number 50000, the number SQL Server keeps for user RAISERROR messages, with the
            // PostgreSQL text as message.
            return new SqlError(50000, m);
        }
        return new SqlError(50000, e.Message);
    }
}
