// Stand-in for Excel, the host program that the program starts with CreateObject("Excel.Application")
// to read a sheet (009 ImportazioniDaCsv LeggiExcelAnagrafiche178547Xls, FrmRiconNew
// LeggiFoglioExcelRiconXls). Only the members called there: the workbook (.xls or .xlsx) is read
// through ExcelDataReader, and a cell's Text is its value as text (a date without time as a short date).
// Nothing is ever written, shown or started.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using ExcelDataReader;

namespace Excel
{
    [ProgId("Excel.Application")]
    public class Application
    {
        public bool Visible { get; set; }
        public bool DisplayAlerts { get; set; }
        public Workbooks Workbooks { get; } = new Workbooks();
        public void Quit() { }
    }

    public class Workbooks
    {
        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null) => new Workbook(Filename);
    }

    public class Workbook
    {
        private readonly List<Worksheet> fogli = new List<Worksheet>();

        internal Workbook(string percorso)
        {
            using (var stream = new FileStream(percorso, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            using (var reader = ExcelReaderFactory.CreateReader(stream))
                do
                {
                    var righe = new List<object[]>();
                    while (reader.Read())
                    {
                        var riga = new object[reader.FieldCount];
                        for (int c = 0; c < riga.Length; c++) riga[c] = reader.GetValue(c);
                        righe.Add(riga);
                    }
                    fogli.Add(new Worksheet(righe));
                } while (reader.NextResult());
        }

        /// <summary>The sheet by its number, from 1.</summary>
        public Worksheet Worksheets(object Index) => fogli[Convert.ToInt32(Index) - 1];

        public void Close(object SaveChanges = null) { }
    }

    public class Worksheet
    {
        internal readonly List<object[]> Righe;

        internal Worksheet(List<object[]> righe) { Righe = righe; }

        internal bool Piena(int r, int c) => !string.IsNullOrEmpty(new Range(this, r, c, 1, 1).Text);

        /// <summary>From the first to the last row and column that hold a value (A1 alone on an empty sheet).</summary>
        public Range UsedRange
        {
            get
            {
                var celle = Righe.SelectMany((riga, r) => riga.Select((v, c) => new { r, c })).Where(x => Piena(x.r + 1, x.c + 1)).ToList();
                if (celle.Count == 0) return new Range(this, 1, 1, 1, 1);
                int r0 = celle.Min(x => x.r), c0 = celle.Min(x => x.c);
                return new Range(this, r0 + 1, c0 + 1, celle.Max(x => x.r) - r0 + 1, celle.Max(x => x.c) - c0 + 1);
            }
        }

        public Range Cells(int Row, int ColumnIndex) => new Range(this, Row, ColumnIndex, 1, 1);
    }

    public class Range
    {
        private readonly Worksheet foglio;
        private readonly int riga, colonna, righe, colonne, conta;

        internal Range(Worksheet foglio, int riga, int colonna, int righe, int colonne, int conta = -1)
        {
            this.foglio = foglio; this.riga = riga; this.colonna = colonna; this.righe = righe; this.colonne = colonne;
            this.conta = conta < 0 ? righe * colonne : conta;
        }

        public Range Rows => new Range(foglio, riga, colonna, righe, colonne, righe);
        public Range Columns => new Range(foglio, riga, colonna, righe, colonne, colonne);
        public int Count => conta;

        /// <summary>A cell counted from this range's first cell (1, 1).</summary>
        public Range Cells(int Row, int ColumnIndex) => new Range(foglio, riga + Row - 1, colonna + ColumnIndex - 1, 1, 1);

        /// <summary>The first cell's value as text.</summary>
        public string Text
        {
            get
            {
                var r = riga <= foglio.Righe.Count ? foglio.Righe[riga - 1] : null;
                object v = r != null && colonna <= r.Length ? r[colonna - 1] : null;
                return v is DateTime d && d.TimeOfDay == TimeSpan.Zero ? d.ToShortDateString() : Convert.ToString(v) ?? "";
            }
        }
    }
}
