// SQL Server stand-in: the TDS 7.4 side (packets, PRELOGIN/LOGIN7 answers, result tokens, RPC
// parameter values) of the small server that lets SqlClient talk to PostgreSQL.
using System.Buffers.Binary;
using System.Globalization;
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

enum ST { Int, SmallInt, TinyInt, BigInt, Bit, Decimal, Float, Real, NVarChar, Date, DateTime, DateTime2, Time, VarBinary, Guid }

/// <summary>A SQL Server column type as sent to the client (and as declared in the catalog).</summary>
sealed class SqlType
{
    public ST T;
    public int Len;            // nvarchar: characters, varbinary: bytes, -1 = max
    public byte Prec = 18, Scale;
    public string Decl;        // the declared type name, e.g. "nvarchar", "datetime", "money"

    public SqlType(ST t, int len = 0, byte prec = 18, byte scale = 0, string decl = null) { T = t; Len = len; Prec = prec; Scale = scale; Decl = decl; }

    /// <summary>Parses a declared type as kept in the catalog ("nvarchar(50)", "decimal(18,2)", "int").</summary>
    public static SqlType Parse(string s)
    {
        if (string.IsNullOrEmpty(s)) return null;
        s = s.Trim().ToLowerInvariant();
        string name = s, args = null;
        int p = s.IndexOf('(');
        if (p > 0) { name = s.Substring(0, p).Trim(); args = s.Substring(p + 1).TrimEnd(')', ' '); }
        int a1 = 0, a2 = 0;
        bool max = false;
        if (args != null)
        {
            var parts = args.Split(',');
            if (parts[0].Trim() == "max") max = true; else int.TryParse(parts[0].Trim(), out a1);
            if (parts.Length > 1) int.TryParse(parts[1].Trim(), out a2);
        }
        switch (name)
        {
            case "int": case "integer": return new SqlType(ST.Int, decl: "int");
            case "smallint": return new SqlType(ST.SmallInt, decl: "smallint");
            case "tinyint": return new SqlType(ST.TinyInt, decl: "tinyint");
            case "bigint": return new SqlType(ST.BigInt, decl: "bigint");
            case "bit": return new SqlType(ST.Bit, decl: "bit");
            case "decimal": case "numeric":
                return new SqlType(ST.Decimal, 0, (byte)(args == null ? 18 : a1), (byte)a2, name);
            case "money": return new SqlType(ST.Decimal, 0, 19, 4, "money");
            case "smallmoney": return new SqlType(ST.Decimal, 0, 10, 4, "smallmoney");
            // float(n) always becomes an 8-byte float here because the argument is not read. SQL
            // Server treats float(1) through float(24) as real.
            case "float": return new SqlType(ST.Float, decl: "float");
            case "real": return new SqlType(ST.Real, decl: "real");
            case "nvarchar": case "varchar": case "nchar": case "char": case "sysname":
                // varchar, char and sysname go out as nvarchar (Unicode), and char(n) and nchar(n)
                // values are sent without trailing-space padding. SQL Server sends varchar and
                // char as single-byte text and pads char(n) and nchar(n) to n characters.
                return new SqlType(ST.NVarChar, name == "sysname" ? 128 : max ? -1 : args == null ? 1 : a1, decl: name == "sysname" ? "nvarchar" : name);
            // xml is declared and sent as nvarchar(max). SQL Server sends xml columns with the xml
            // type.
            case "ntext": case "text": case "xml": return new SqlType(ST.NVarChar, -1, decl: name);
            case "date": return new SqlType(ST.Date, decl: "date");
            // smalldatetime goes out as an 8-byte datetime and keeps its seconds. SQL Server sends
            // smalldatetime as 4 bytes and rounds it to the minute.
            case "datetime": case "smalldatetime": return new SqlType(ST.DateTime, decl: name);
            // datetimeoffset becomes datetime2 with no offset. The declared fractional scale of
            // datetime2 and time is ignored, and the column info always says 7. SQL Server keeps
            // the offset and sends the declared scale.
            case "datetime2": case "datetimeoffset": return new SqlType(ST.DateTime2, decl: "datetime2");
            case "time": return new SqlType(ST.Time, decl: "time");
            case "varbinary": case "binary": return new SqlType(ST.VarBinary, max ? -1 : args == null ? 1 : a1, decl: name);
            case "image": return new SqlType(ST.VarBinary, -1, decl: "image");
            case "uniqueidentifier": return new SqlType(ST.Guid, decl: "uniqueidentifier");
        }
        return null;
    }

    /// <summary>The declared form kept in the catalog.</summary>
    public override string ToString()
    {
        string d = Decl ?? T switch
        {
            ST.Int => "int", ST.SmallInt => "smallint", ST.TinyInt => "tinyint", ST.BigInt => "bigint", ST.Bit => "bit",
            ST.Decimal => "decimal", ST.Float => "float", ST.Real => "real", ST.NVarChar => "nvarchar", ST.Date => "date",
            ST.DateTime => "datetime", ST.DateTime2 => "datetime2", ST.Time => "time", ST.VarBinary => "varbinary", _ => "uniqueidentifier"
        };
        switch (d)
        {
            case "decimal": case "numeric": return $"{d}({Prec},{Scale})";
            case "nvarchar": case "varchar": case "nchar": case "char": case "varbinary": case "binary":
                return $"{d}({(Len < 0 ? "max" : Len.ToString())})";
        }
        return d;
    }

    /// <summary>The PostgreSQL column type that stores it.</summary>
    public string PgType()
    {
        switch (T)
        {
            case ST.Int: return "integer";
            case ST.SmallInt: case ST.TinyInt: case ST.Bit: return "smallint";
            case ST.BigInt: return "bigint";
            case ST.Decimal: return $"numeric({Prec},{Scale})";
            case ST.Float: return "double precision";
            case ST.Real: return "real";
            case ST.NVarChar: return "citext";
            case ST.Date: return "date";
            case ST.DateTime: return "timestamp(3)";
            case ST.DateTime2: return "timestamp";
            case ST.Time: return "time";
            case ST.VarBinary: return "bytea";
            default: return "uuid";
        }
    }
}

/// <summary>One column of a result set as it goes to the client.</summary>
sealed class OutCol
{
    public string Name = "";
    public SqlType Type;
    public bool Nullable = true, Identity, Key, Expression = true;
    public bool Open;          // an expression whose size only its values tell (kept out of the catalog)
    public int Table;          // 1-based index into the TABNAME list, 0 for expressions
    public string BaseName;    // the table column it comes from
}

/// <summary>Builds the token stream of one response.</summary>
sealed class TokenWriter
{
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
    readonly MemoryStream ms = new();
    public int Length => (int)ms.Length;
    public byte[] ToArray() => ms.ToArray();
    public void Reset() => ms.SetLength(0);

    public void B(byte b) => ms.WriteByte(b);
    public void U16(int v) { Span<byte> s = stackalloc byte[2]; BinaryPrimitives.WriteUInt16LittleEndian(s, (ushort)v); ms.Write(s); }
    public void I32(int v) { Span<byte> s = stackalloc byte[4]; BinaryPrimitives.WriteInt32LittleEndian(s, v); ms.Write(s); }
    public void U32(uint v) { Span<byte> s = stackalloc byte[4]; BinaryPrimitives.WriteUInt32LittleEndian(s, v); ms.Write(s); }
    public void I64(long v) { Span<byte> s = stackalloc byte[8]; BinaryPrimitives.WriteInt64LittleEndian(s, v); ms.Write(s); }
    public void Bytes(byte[] b) => ms.Write(b, 0, b.Length);
    public void BVar(string s) { s ??= ""; B((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    public void USVar(string s) { s ??= ""; U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

    public void Done(byte token, int status, int curCmd, long count) { B(token); U16(status); U16(curCmd); I64(count); }

    public void Message(bool error, int number, byte cls, string text, string server, int line = 1)
    {
        var body = new TokenWriter();
        body.I32(number); body.B(1); body.B(cls); body.USVar(text); body.BVar(server); body.BVar(""); body.I32(line);
        B(error ? (byte)0xAA : (byte)0xAB); U16(body.Length); Bytes(body.ToArray());
    }

    public void EnvString(byte type, string nv, string ov)
    {
        var body = new TokenWriter(); body.B(type); body.BVar(nv); body.BVar(ov);
        B(0xE3); U16(body.Length); Bytes(body.ToArray());
    }

    public void EnvBytes(byte type, byte[] nv, byte[] ov)
    {
        var body = new TokenWriter(); body.B(type);
        body.B((byte)nv.Length); body.Bytes(nv); body.B((byte)ov.Length); body.Bytes(ov);
        B(0xE3); U16(body.Length); Bytes(body.ToArray());
    }

    public void LoginAck()
    {
        var body = new TokenWriter();
        body.B(1); body.B(0x74); body.B(0x00); body.B(0x00); body.B(0x04);
        body.BVar("Microsoft SQL Server"); body.B(15); body.B(0); body.B(0x07); body.B(0xD0);
        B(0xAD); U16(body.Length); Bytes(body.ToArray());
    }

    public void ColMetadata(IList<OutCol> cols)
    {
        B(0x81); U16(cols.Count);
        foreach (var c in cols)
        {
            U32(0);
            int flags = (c.Nullable ? 1 : 0) | (c.Expression ? 0 : 0x08) | (c.Identity ? 0x10 : 0);
            U16(flags);
            if (!c.Nullable && FixedToken(c.Type) is byte ft) B(ft); else TypeInfo(c.Type);
            BVar(c.Name);
        }
    }

    void TypeInfo(SqlType t)
    {
        switch (t.T)
        {
            case ST.Int: B(0x26); B(4); break;
            case ST.SmallInt: B(0x26); B(2); break;
            case ST.TinyInt: B(0x26); B(1); break;
            case ST.BigInt: B(0x26); B(8); break;
            case ST.Bit: B(0x68); B(1); break;
            case ST.Decimal: B(0x6A); B((byte)DecLen(t.Prec)); B(t.Prec); B(t.Scale); break;
            case ST.Float: B(0x6D); B(8); break;
            case ST.Real: B(0x6D); B(4); break;
            case ST.NVarChar: B(0xE7); U16(t.Len < 0 || t.Len > 4000 ? 0xFFFF : t.Len * 2); Bytes(Collation); break;
            case ST.Date: B(0x28); break;
            case ST.DateTime: B(0x6F); B(8); break;
            case ST.DateTime2: B(0x2A); B(7); break;
            case ST.Time: B(0x29); B(7); break;
            case ST.VarBinary: B(0xA5); U16(t.Len < 0 || t.Len > 8000 ? 0xFFFF : t.Len); break;
            case ST.Guid: B(0x24); B(16); break;
        }
    }

    /// <summary>A NOT NULL column of these types goes out in the fixed-length form (no length byte), as the client expects.</summary>
    static byte? FixedToken(SqlType t) => t.T switch
    {
        ST.Int => 0x38, ST.SmallInt => 0x34, ST.TinyInt => 0x30, ST.BigInt => 0x7F, ST.Bit => 0x32,
        ST.Float => 0x3E, ST.Real => 0x3B, ST.DateTime => 0x3D, _ => null
    };

    static int DecLen(int prec) => prec <= 9 ? 5 : prec <= 19 ? 9 : prec <= 28 ? 13 : 17;

    public void TabName(IList<string> tables)
    {
        var body = new TokenWriter();
        foreach (var t in tables) { body.B(1); body.USVar(t); }
        B(0xA4); U16(body.Length); Bytes(body.ToArray());
    }

    public void ColInfo(IList<OutCol> cols)
    {
        var body = new TokenWriter();
        for (int i = 0; i < cols.Count; i++)
        {
            var c = cols[i];
            int st = 0;
            if (c.Expression) st |= 0x04;
            if (c.Key) st |= 0x08;
            bool diff = !c.Expression && c.BaseName != null && c.BaseName != c.Name;
            if (diff) st |= 0x20;
            body.B((byte)(i + 1)); body.B((byte)c.Table); body.B((byte)st);
            if (diff) body.BVar(c.BaseName);
        }
        B(0xA5); U16(body.Length); Bytes(body.ToArray());
    }

    public void Row(IList<OutCol> cols, object[] vals)
    {
        B(0xD1);
        for (int i = 0; i < cols.Count; i++)
        {
            if (!cols[i].Nullable && FixedToken(cols[i].Type) != null)
            {
                int start = (int)ms.Length;
                Value(cols[i].Type, vals[i]);
                // drop the length byte just written
                var buf = ms.GetBuffer();
                int end = (int)ms.Length;
                Array.Copy(buf, start + 1, buf, start, end - start - 1);
                ms.SetLength(end - 1);
            }
            else Value(cols[i].Type, vals[i]);
        }
    }

    void Plp(byte[] data)
    {
        if (data == null) { I64(-1); return; }
        I64(data.Length);
        if (data.Length > 0) { I32(data.Length); Bytes(data); }
        I32(0);
    }

    void Value(SqlType t, object v)
    {
        bool isNull = v == null || v is DBNull;
        switch (t.T)
        {
            case ST.Int: if (isNull) B(0); else { B(4); I32(Convert.ToInt32(v)); } break;
            case ST.SmallInt: if (isNull) B(0); else { B(2); U16((ushort)Convert.ToInt16(v)); } break;
            case ST.TinyInt: if (isNull) B(0); else { B(1); B(Convert.ToByte(v)); } break;
            case ST.BigInt: if (isNull) B(0); else { B(8); I64(Convert.ToInt64(v)); } break;
            case ST.Bit: if (isNull) B(0); else { B(1); B(v is bool b ? (byte)(b ? 1 : 0) : (byte)(Convert.ToDecimal(v) != 0 ? 1 : 0)); } break;
            case ST.Decimal:
                if (isNull) { B(0); break; }
                {
                    decimal d = Convert.ToDecimal(v, CultureInfo.InvariantCulture);
                    var bi = ToScaled(d, t.Scale);
                    int len = DecLen(t.Prec) - 1;
                    B((byte)(len + 1)); B((byte)(bi.Sign < 0 ? 0 : 1));
                    var mag = BigInteger.Abs(bi).ToByteArray(isUnsigned: true, isBigEndian: false);
                    var buf = new byte[len];
                    Array.Copy(mag, buf, Math.Min(mag.Length, len));
                    Bytes(buf);
                }
                break;
            case ST.Float: if (isNull) B(0); else { B(8); I64(BitConverter.DoubleToInt64Bits(Convert.ToDouble(v, CultureInfo.InvariantCulture))); } break;
            case ST.Real: if (isNull) B(0); else { B(4); I32(BitConverter.SingleToInt32Bits(Convert.ToSingle(v, CultureInfo.InvariantCulture))); } break;
            case ST.NVarChar:
                {
                    byte[] data = isNull ? null : Encoding.Unicode.GetBytes(ToText(v));
                    if (t.Len < 0 || t.Len > 4000) Plp(data);
                    else if (data == null) U16(0xFFFF);
                    else { U16(data.Length); Bytes(data); }
                }
                break;
            case ST.VarBinary:
                {
                    byte[] data = isNull ? null : v as byte[] ?? Encoding.UTF8.GetBytes(v.ToString());
                    if (t.Len < 0 || t.Len > 8000) Plp(data);
                    else if (data == null) U16(0xFFFF);
                    else { U16(data.Length); Bytes(data); }
                }
                break;
            case ST.Date:
                if (isNull) { B(0); break; }
                { int days = (int)(ToDate(v).Date - DateTime.MinValue).TotalDays; B(3); B((byte)days); B((byte)(days >> 8)); B((byte)(days >> 16)); }
                break;
            case ST.DateTime:
                if (isNull) { B(0); break; }
                {
                    var dt = ToDate(v);
                    int days = (int)Math.Floor((dt.Date - new DateTime(1900, 1, 1)).TotalDays);
                    long ticks300 = (long)Math.Round(dt.TimeOfDay.Ticks / (TimeSpan.TicksPerSecond / 300.0));
                    if (ticks300 >= 300L * 86400) { ticks300 = 0; days++; }
                    B(8); I32(days); U32((uint)ticks300);
                }
                break;
            case ST.DateTime2:
                if (isNull) { B(0); break; }
                {
                    var dt = ToDate(v);
                    long t100 = dt.TimeOfDay.Ticks;
                    int days = (int)(dt.Date - DateTime.MinValue).TotalDays;
                    B(8); for (int k = 0; k < 5; k++) B((byte)(t100 >> (8 * k)));
                    B((byte)days); B((byte)(days >> 8)); B((byte)(days >> 16));
                }
                break;
            case ST.Time:
                if (isNull) { B(0); break; }
                {
                    long t100 = v is TimeSpan ts ? ts.Ticks : v is TimeOnly to ? to.Ticks : ToDate(v).TimeOfDay.Ticks;
                    B(5); for (int k = 0; k < 5; k++) B((byte)(t100 >> (8 * k)));
                }
                break;
            case ST.Guid:
                if (isNull) B(0); else { B(16); Bytes(v is Guid g ? g.ToByteArray() : Guid.Parse(v.ToString()).ToByteArray()); }
                break;
        }
    }

    public static BigInteger ToScaled(decimal d, int scale)
    {
        d = Math.Round(d, Math.Min(scale, 28), MidpointRounding.AwayFromZero);
        var bits = decimal.GetBits(d);
        var mag = new BigInteger((uint)bits[0]) | (new BigInteger((uint)bits[1]) << 32) | (new BigInteger((uint)bits[2]) << 64);
        int sc = (bits[3] >> 16) & 0xFF;
        if ((bits[3] & unchecked((int)0x80000000)) != 0) mag = -mag;
        if (sc < scale) mag *= BigInteger.Pow(10, scale - sc);
        else if (sc > scale) mag /= BigInteger.Pow(10, sc - scale);
        return mag;
    }

    public static DateTime ToDate(object v) => v switch
    {
        DateTime d => d,
        DateOnly d => d.ToDateTime(TimeOnly.MinValue),
        DateTimeOffset o => o.DateTime,
        _ => DateTime.Parse(v.ToString(), CultureInfo.InvariantCulture)
    };

    public static string ToText(object v) => v switch
    {
        string s => s,
        DateTime d => d.ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture),
        DateOnly d => d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture),
        bool b => b ? "1" : "0",
        IFormattable f => f.ToString(null, CultureInfo.InvariantCulture),
        _ => v.ToString()
    };
}

/// <summary>Reads and writes TDS packets on one connection.</summary>
sealed class PacketIO
{
    readonly NetworkStream s;
    public int PacketSize = 4096;
    byte packetId;
    public PacketIO(NetworkStream s) { this.s = s; }

    async Task<bool> ReadExact(byte[] buf, int off, int n, CancellationToken ct)
    {
        while (n > 0)
        {
            int r = await s.ReadAsync(buf.AsMemory(off, n), ct);
            if (r == 0) return false;
            off += r; n -= r;
        }
        return true;
    }

    /// <summary>Reads one whole message (all its packets). Returns null when the client has gone.</summary>
    public async Task<(byte type, byte status, byte[] data)?> ReadMessage(CancellationToken ct)
    {
        var hdr = new byte[8];
        var data = new MemoryStream();
        byte type = 0, status0 = 0;
        bool first = true;
        while (true)
        {
            if (!await ReadExact(hdr, 0, 8, ct)) return null;
            int len = (hdr[2] << 8) | hdr[3];
            if (first) { type = hdr[0]; status0 = hdr[1]; first = false; }
            var body = new byte[Math.Max(0, len - 8)];
            if (!await ReadExact(body, 0, body.Length, ct)) return null;
            data.Write(body);
            if ((hdr[1] & 0x01) != 0) break;
        }
        return (type, status0, data.ToArray());
    }

    public static readonly bool Trace = Environment.GetEnvironmentVariable("STANDIN_TRACE") == "1";

    public void Send(byte type, byte[] payload)
    {
        if (Trace) Program.Log("send " + Convert.ToHexString(payload.AsSpan(0, Math.Min(payload.Length, 600))));
        int max = PacketSize - 8;
        int off = 0;
        var buf = new byte[PacketSize];
        do
        {
            int n = Math.Min(max, payload.Length - off);
            bool last = off + n >= payload.Length;
            buf[0] = type; buf[1] = (byte)(last ? 1 : 0);
            buf[2] = (byte)((n + 8) >> 8); buf[3] = (byte)(n + 8);
            // Bytes 4 and 5 carry the session id in SQL Server's responses. Here they are always
            // zero.
            buf[4] = 0; buf[5] = 0; buf[6] = ++packetId; buf[7] = 0;
            Array.Copy(payload, off, buf, 8, n);
            s.Write(buf, 0, n + 8);
            off += n;
        } while (off < payload.Length);
        s.Flush();
    }
}

/// <summary>A value read from an RPC parameter.</summary>
sealed class ParamValue
{
    public string Name;
    public object Value;     // null for NULL
    public SqlType Type;
}

/// <summary>Reads TDS request bodies.</summary>
sealed class TdsReader
{
    readonly byte[] d;
    public int P;
    public TdsReader(byte[] data, int pos = 0) { d = data; P = pos; }
    public bool Eof => P >= d.Length;
    public byte B() => d[P++];
    public byte PeekByte() => d[P];
    public int U16() { int v = d[P] | (d[P + 1] << 8); P += 2; return v; }
    public int I32() { int v = BinaryPrimitives.ReadInt32LittleEndian(d.AsSpan(P)); P += 4; return v; }
    public uint U32() { uint v = BinaryPrimitives.ReadUInt32LittleEndian(d.AsSpan(P)); P += 4; return v; }
    public long I64() { long v = BinaryPrimitives.ReadInt64LittleEndian(d.AsSpan(P)); P += 8; return v; }
    public byte[] Bytes(int n) { var b = d.AsSpan(P, n).ToArray(); P += n; return b; }
    public string Uni(int chars) { var s = Encoding.Unicode.GetString(d, P, chars * 2); P += chars * 2; return s; }
    public string BVar() => Uni(B());

    public void SkipAllHeaders()
    {
        if (d.Length >= 4)
        {
            int total = BinaryPrimitives.ReadInt32LittleEndian(d.AsSpan(P));
            if (total >= 4 && total <= d.Length - P && total < 1024) P += total;
        }
    }

    byte[] ReadPlp()
    {
        long total = I64();
        if (total == -1) return null;
        var ms = new MemoryStream();
        while (true)
        {
            int n = I32();
            if (n == 0) break;
            ms.Write(d, P, n); P += n;
        }
        return ms.ToArray();
    }

    /// <summary>Reads TYPE_INFO and the value of one parameter.</summary>
    public ParamValue Param()
    {
        var p = new ParamValue { Name = BVar() };
        B(); // status flags
        byte t = B();
        switch (t)
        {
            case 0x26: { B(); int n = B(); p.Value = n switch { 0 => null, 1 => (object)(int)B(), 2 => (short)U16(), 4 => I32(), _ => I64() }; p.Type = new SqlType(n == 8 ? ST.BigInt : ST.Int); break; }
            case 0x30: p.Value = (int)B(); p.Type = new SqlType(ST.Int); break;
            case 0x34: p.Value = (short)U16(); p.Type = new SqlType(ST.SmallInt); break;
            case 0x38: p.Value = I32(); p.Type = new SqlType(ST.Int); break;
            case 0x7F: p.Value = I64(); p.Type = new SqlType(ST.BigInt); break;
            case 0x32: p.Value = B() != 0; p.Type = new SqlType(ST.Bit); break;
            case 0x68: { B(); int n = B(); p.Value = n == 0 ? null : B() != 0; p.Type = new SqlType(ST.Bit); break; }
            case 0x3E: p.Value = BitConverter.Int64BitsToDouble(I64()); p.Type = new SqlType(ST.Float); break;
            case 0x3B: p.Value = (double)BitConverter.Int32BitsToSingle(I32()); p.Type = new SqlType(ST.Float); break;
            case 0x6D: { B(); int n = B(); p.Value = n == 0 ? null : n == 4 ? (double)BitConverter.Int32BitsToSingle(I32()) : BitConverter.Int64BitsToDouble(I64()); p.Type = new SqlType(ST.Float); break; }
            case 0x6E: case 0x3C: case 0x7A:
                {
                    int n = t == 0x3C ? 8 : t == 0x7A ? 4 : TypeLenThenValueLen();
                    if (n == 0) p.Value = null;
                    else if (n == 4) p.Value = I32() / 10000m;
                    else { long hi = (uint)I32(); long lo = U32(); p.Value = ((hi << 32) | lo) / 10000m; }
                    p.Type = new SqlType(ST.Decimal, 0, 19, 4); break;
                }
            case 0x6A: case 0x6C:
                {
                    B(); byte prec = B(), scale = B();
                    int n = B();
                    if (n == 0) p.Value = null;
                    else
                    {
                        byte sign = B();
                        var mag = new BigInteger(Bytes(n - 1), isUnsigned: true, isBigEndian: false);
                        if (sign == 0) mag = -mag;
                        p.Value = ScaleDown(mag, scale);
                    }
                    p.Type = new SqlType(ST.Decimal, 0, prec, scale); break;
                }
            case 0x6F: case 0x3D: case 0x3A:
                {
                    int n = t == 0x3D ? 8 : t == 0x3A ? 4 : TypeLenThenValueLen();
                    if (n == 0) p.Value = null;
                    else if (n == 4) { int days = U16(), mins = U16(); p.Value = new DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins); }
                    else { int days = I32(); uint tk = U32(); p.Value = new DateTime(1900, 1, 1).AddDays(days).AddTicks((long)Math.Round(tk * (TimeSpan.TicksPerSecond / 300.0))); }
                    p.Type = new SqlType(ST.DateTime); break;
                }
            case 0x28:
                {
                    int n = B();
                    if (n == 0) p.Value = null; else { int days = B() | (B() << 8) | (B() << 16); p.Value = DateTime.MinValue.AddDays(days); }
                    p.Type = new SqlType(ST.Date); break;
                }
            case 0x29: case 0x2A: case 0x2B:
                {
                    byte scale = B(); int n = B();
                    if (n == 0) { p.Value = null; }
                    else
                    {
                        int tl = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                        long tv = 0; for (int k = 0; k < tl; k++) tv |= (long)B() << (8 * k);
                        for (int k = scale; k < 7; k++) tv *= 10;
                        if (t == 0x29) p.Value = new TimeSpan(tv);
                        else
                        {
                            int days = B() | (B() << 8) | (B() << 16);
                            var dt = DateTime.MinValue.AddDays(days).AddTicks(tv);
                            // A datetimeoffset parameter becomes a datetime2 value: the offset
                            // minutes are added into the time and the offset itself is dropped.
                            // SQL Server keeps the value as datetimeoffset with its offset.
                            if (t == 0x2B) { short off = (short)U16(); dt = dt.AddMinutes(off); }
                            p.Value = dt;
                        }
                    }
                    p.Type = new SqlType(t == 0x29 ? ST.Time : ST.DateTime2); break;
                }
            case 0x24: { B(); int n = B(); p.Value = n == 0 ? null : new Guid(Bytes(16)); p.Type = new SqlType(ST.Guid); break; }
            case 0xE7: case 0xEF: case 0xA7: case 0xAF:
                {
                    int max = U16(); Bytes(5);
                    bool uni = t == 0xE7 || t == 0xEF;
                    byte[] raw;
                    if (max == 0xFFFF) raw = ReadPlp();
                    else { int n = U16(); raw = n == 0xFFFF ? null : Bytes(n); }
                    p.Value = raw == null ? null : uni ? Encoding.Unicode.GetString(raw) : Encoding.Latin1.GetString(raw);
                    p.Type = new SqlType(ST.NVarChar, max == 0xFFFF ? -1 : uni ? max / 2 : max); break;
                }
            case 0xA5: case 0xAD:
                {
                    int max = U16();
                    if (max == 0xFFFF) p.Value = ReadPlp();
                    else { int n = U16(); p.Value = n == 0xFFFF ? null : Bytes(n); }
                    p.Type = new SqlType(ST.VarBinary, max == 0xFFFF ? -1 : max); break;
                }
            case 0x63: case 0x23: case 0x22:
                {
                    // ntext/text/image (sp_executesql sends a statement over 4000 characters as ntext):
                    // max length and collation, then the value's length (-1 for NULL) and the value.
                    I32(); if (t != 0x22) Bytes(5);
                    int n = I32();
                    if (n == -1) p.Value = null;
                    else
                    {
                        var raw = Bytes(n);
                        p.Value = t == 0x63 ? Encoding.Unicode.GetString(raw) : t == 0x23 ? Encoding.Latin1.GetString(raw) : raw;
                    }
                    p.Type = t == 0x22 ? new SqlType(ST.VarBinary, -1) : new SqlType(ST.NVarChar, -1); break;
                }
            case 0x1F: p.Value = null; p.Type = new SqlType(ST.Int); break;
            // Parameter types not listed above, such as sql_variant or table-valued parameters,
            // raise an error here. SQL Server accepts them.
            default: throw new InvalidDataException($"parameter type 0x{t:X2} is not handled");
        }
        return p;
    }

    int TypeLenThenValueLen() { B(); return B(); }

    static decimal ScaleDown(BigInteger mag, int scale)
    {
        var d = (decimal)mag;
        for (int i = 0; i < scale; i++) d /= 10m;
        return d;
    }
}
