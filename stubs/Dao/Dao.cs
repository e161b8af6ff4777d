// Stand-in for Microsoft.Office.Interop.Access.Dao, the DAO engine of Microsoft Access (COM, not to be had
// here). It holds only the members the program calls (010 Mengine, 005 ImportaDaAccessFrm) and hands the
// reading of an Access file on to Debian's mdbtools (mdb-tables, mdb-schema, mdb-export). It writes no
// Access file: CompactDatabase always fails, as it does where no Jet engine is installed.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using System.Text.RegularExpressions;

namespace Microsoft.Office.Interop.Access.Dao
{
    public enum DataTypeEnum
    {
        dbBoolean = 1, dbByte = 2, dbInteger = 3, dbLong = 4, dbCurrency = 5, dbSingle = 6, dbDouble = 7, dbDate = 8,
        dbBinary = 9, dbText = 10, dbLongBinary = 11, dbMemo = 12, dbGUID = 15, dbDecimal = 20
    }

    public enum DatabaseTypeEnum
    {
        dbVersion40 = 64
    }

    public class DBEngine
    {
        public Database OpenDatabase(string Name)
        {
            return new Database(Name);
        }

        public void CompactDatabase(string SrcName, string DstName, object DstLocale, object Options)
        {
            throw new COMException("CompactDatabase " + SrcName + ": mdbtools can read Access files but cannot write them");
        }
    }

    public class DBEngineClass : DBEngine { }

    public class PrivDBEngineClass : DBEngine { }

    public class Database
    {
        public string Name { get; }
        public TableDefs TableDefs { get; }
        // The file as mdbtools takes it: the program builds paths with '\', which only Mono (MONO_IOMAP) maps.
        internal readonly string ToolPath;

        internal Database(string file)
        {
            if (!File.Exists(file)) throw new COMException("Could not find file '" + file + "'.");
            Name = file;
            ToolPath = file.Replace('\\', Path.DirectorySeparatorChar);
            // mdb-tables is run without -S, so no system tables are listed. Here TableDefs holds
            // only user tables, unlike DAO, whose TableDefs also holds the MSys tables.
            var names = MdbTools.Run("mdb-tables", "-1", ToolPath).Split('\n').Where(n => n.Trim() != "");
            TableDefs = new TableDefs(names.Select(n => new TableDef(this, n.TrimEnd('\r'))).ToList());
        }

        /// <summary>Name is a table name or "SELECT * FROM [table]", the forms the program uses.</summary>
        public Recordset2 OpenRecordset(string Name)
        {
            // SQL of any other form, such as one with a WHERE, fails this match and is then looked
            // up as a table name, which throws "Item not found". DAO would run the query instead.
            var m = Regex.Match(Name, @"^\s*select\s+\*\s+from\s+\[?(?<t>[^\]]+?)\]?\s*;?\s*$", RegexOptions.IgnoreCase);
            var tb = TableDefs[m.Success ? m.Groups["t"].Value : Name];
            return new Recordset2(this, tb);
        }

        /// <summary>
        /// Does nothing here, whereas in DAO Close closes the database.
        /// </summary>
        public void Close() { }
    }

    public class TableDefs : IEnumerable
    {
        readonly List<TableDef> items;
        internal TableDefs(List<TableDef> items) { this.items = items; }

        public TableDef this[object Item]
        {
            get
            {
                if (Item is int i) return items[i];
                var t = items.FirstOrDefault(x => string.Equals(x.Name, Convert.ToString(Item), StringComparison.OrdinalIgnoreCase));
                if (t == null) throw new COMException("Item not found in this collection: " + Item);
                return t;
            }
        }

        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    public class TableDef
    {
        readonly Database db;
        Fields fields;
        public string Name { get; }

        internal TableDef(Database db, string name) { this.db = db; Name = name; }

        public Fields Fields
        {
            get { return fields ?? (fields = new Fields(MdbTools.Schema(db.ToolPath, Name).Select(c => new Field2(c.Item1, c.Item2, c.Item3, null, 0)).ToList())); }
        }
    }

    public class Fields : IEnumerable
    {
        readonly List<Field2> items;
        internal Fields(List<Field2> items) { this.items = items; }

        public Field2 this[object Item]
        {
            get
            {
                if (Item is int i) return items[i];
                var f = items.FirstOrDefault(x => string.Equals(x.Name, Convert.ToString(Item), StringComparison.OrdinalIgnoreCase));
                if (f == null) throw new COMException("Item not found in this collection: " + Item);
                return f;
            }
        }

        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    public class Field2
    {
        readonly Recordset2 rs;
        readonly int index;
        public string Name { get; }
        public short Type { get; }
        public int Size { get; }

        internal Field2(string name, short type, int size, Recordset2 rs, int index)
        {
            Name = name; Type = type; Size = size; this.rs = rs; this.index = index;
        }

        /// <summary>The value in the recordset's current row; Nulls come as DBNull.</summary>
        public object Value
        {
            get
            {
                if (rs == null) throw new COMException("Invalid operation: a table definition field has no value.");
                return rs.ValueAt(index);
            }
        }
    }

    public class Recordset2
    {
        readonly List<object[]> rows = new List<object[]>();
        int pos;
        public Fields Fields { get; }

        internal Recordset2(Database db, TableDef tb)
        {
            var types = tb.Fields.Cast<Field2>().ToList();
            var csv = MdbTools.Csv(MdbTools.Run("mdb-export", "-D", "%Y-%m-%d %H:%M:%S", "-T", "%Y-%m-%d %H:%M:%S", "-b", "hex", db.ToolPath, tb.Name));
            var head = csv.Count > 0 ? csv[0] : new List<string>();
            var list = new List<Field2>();
            for (int i = 0; i < head.Count; i++)
            {
                var t = types.FirstOrDefault(x => string.Equals(x.Name, head[i], StringComparison.OrdinalIgnoreCase));
                list.Add(new Field2(head[i], t?.Type ?? (short)DataTypeEnum.dbText, t?.Size ?? 0, this, i));
            }
            Fields = new Fields(list);
            foreach (var r in csv.Skip(1))
                rows.Add(list.Select((f, i) => i < r.Count ? MdbTools.Convert(r[i], f.Type) : DBNull.Value).ToArray());
        }

        public bool EOF { get { return pos >= rows.Count; } }

        public void MoveNext()
        {
            if (EOF) throw new COMException("No current record.");
            pos++;
        }

        /// <summary>
        /// Does nothing here, whereas in DAO Close closes the recordset.
        /// </summary>
        public void Close() { }

        internal object ValueAt(int i)
        {
            if (EOF) throw new COMException("No current record.");
            return rows[pos][i];
        }
    }

    /// <summary>Runs mdbtools and turns its output into columns and values.</summary>
    static class MdbTools
    {
        const string DateFormat = "yyyy-MM-dd HH:mm:ss";

        // Type names of mdb-schema's "access" output, as DAO type numbers.
        static readonly Dictionary<string, short> Types = new Dictionary<string, short>(StringComparer.OrdinalIgnoreCase)
        {
            { "Boolean", 1 }, { "Byte", 2 }, { "Integer", 3 }, { "Long Integer", 4 }, { "Currency", 5 }, { "Single", 6 },
            { "Double", 7 }, { "DateTime", 8 }, { "Binary", 9 }, { "Text", 10 }, { "OLE", 11 }, { "Memo/Hyperlink", 12 },
            { "Replication ID", 15 }, { "Numeric", 20 }
        };

        internal static string Run(string tool, params string[] args)
        {
            var psi = new ProcessStartInfo(tool, string.Join(" ", args.Select(a => "\"" + a.Replace("\\", "\\\\").Replace("\"", "\\\"") + "\"")))
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                RedirectStandardError = true,
                StandardOutputEncoding = Encoding.UTF8,
                CreateNoWindow = true
            };
            psi.EnvironmentVariables["LC_ALL"] = "C.UTF-8";
            try
            {
                using (var p = Process.Start(psi))
                {
                    var err = p.StandardError.ReadToEndAsync();
                    var output = p.StandardOutput.ReadToEnd();
                    p.WaitForExit();
                    if (p.ExitCode != 0) throw new COMException(tool + ": " + err.Result.Trim());
                    return output;
                }
            }
            catch (System.ComponentModel.Win32Exception ex)
            {
                throw new COMException(tool + " (mdbtools) cannot be run: " + ex.Message);
            }
        }

        /// <summary>Name, DAO type and size of each column, from mdb-schema.</summary>
        internal static List<Tuple<string, short, int>> Schema(string file, string table)
        {
            var res = new List<Tuple<string, short, int>>();
            var line = new Regex(@"^\s*(\[(?<n>[^\]]+)\]|""(?<n>[^""]+)"")\s+(?<t>.*?)\s*,?\s*$");
            var size = new Regex(@"\((\d+)\)");
            var text = Run("mdb-schema", "-T", table, "--no-indexes", "--no-relations", "--no-not-null", "--no-default-values", "--no-comments", "--no-drop-table", file, "access");
            foreach (var l in text.Split('\n'))
            {
                var m = line.Match(l.TrimEnd('\r'));
                if (!m.Success) continue;
                var t = m.Groups["t"].Value;
                var name = Types.Keys.Where(k => t.StartsWith(k, StringComparison.OrdinalIgnoreCase)).OrderByDescending(k => k.Length).FirstOrDefault();
                var s = size.Match(t);
                // Size comes only from a "(n)" in the type, so numeric and date fields get 0 here;
                // in DAO, for example, a Long Integer's Size is 4. A type name not in Types gets
                // 0, a number that no DAO field type has, and Convert then returns such a column's
                // values as text.
                res.Add(Tuple.Create(m.Groups["n"].Value, name == null ? (short)0 : Types[name], s.Success ? int.Parse(s.Groups[1].Value) : 0));
            }
            return res;
        }

        /// <summary>Rows of mdb-export's CSV; a field left empty and unquoted is a Null (Nothing).</summary>
        internal static List<List<string>> Csv(string text)
        {
            var rows = new List<List<string>>();
            var row = new List<string>();
            var cell = new StringBuilder();
            bool quoted = false, inQuotes = false;
            for (int i = 0; i < text.Length; i++)
            {
                char c = text[i];
                if (inQuotes)
                {
                    if (c == '"' && i + 1 < text.Length && text[i + 1] == '"') { cell.Append('"'); i++; }
                    else if (c == '"') inQuotes = false;
                    else cell.Append(c);
                }
                else if (c == '"') { inQuotes = true; quoted = true; }
                else if (c == ',' || c == '\n')
                {
                    row.Add(quoted || cell.Length > 0 ? cell.ToString() : null);
                    cell.Clear(); quoted = false;
                    if (c == '\n') { rows.Add(row); row = new List<string>(); }
                }
                else if (c != '\r') cell.Append(c);
            }
            if (cell.Length > 0 || quoted || row.Count > 0) { row.Add(quoted || cell.Length > 0 ? cell.ToString() : null); rows.Add(row); }
            return rows;
        }

        internal static object Convert(string s, short type)
        {
            if (s == null || (s == "" && type != 10 && type != 12)) return DBNull.Value;
            var inv = CultureInfo.InvariantCulture;
            switch (type)
            {
                case 1: return s == "1" || s.Equals("TRUE", StringComparison.OrdinalIgnoreCase);
                case 2: return byte.Parse(s, inv);
                case 3: return short.Parse(s, inv);
                case 4: return int.Parse(s, inv);
                case 5: case 20: return decimal.Parse(s, NumberStyles.Float, inv);
                case 6: return float.Parse(s, NumberStyles.Float, inv);
                case 7: return double.Parse(s, NumberStyles.Float, inv);
                case 8: return DateTime.ParseExact(s, DateFormat, inv);
                case 9: case 11:
                    var b = new byte[s.Length / 2];
                    for (int i = 0; i < b.Length; i++) b[i] = System.Convert.ToByte(s.Substring(i * 2, 2), 16);
                    return b;
                default: return s;
            }
        }
    }
}
