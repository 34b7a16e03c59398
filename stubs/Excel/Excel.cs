// Stand-in for Excel driven through COM: the Microsoft.Office.Interop.Excel members that 008_PrilaRen
// (Class_Function.ReadExcel typed, ListViewtoExcel late-bound) and 015_TeltavelC8DllNetUserInterface
// (ReadSheet, late-bound) call, written from those callers. Application carries the ProgId
// "Excel.Application", so VB's CreateObject finds it among the program's assemblies; workbooks are
// read (.xls, .xlsx, .csv) and written (.xls, .xlsx by name) through NPOI.
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic.FileIO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;
using NPOI.XSSF.UserModel;

namespace Microsoft.Office.Interop.Excel
{
    [ProgId("Excel.Application")]
    public class Application
    {
        public Application() { Workbooks = new Workbooks(this); }
        public Workbooks Workbooks { get; }
        /// <summary>
        /// Visible is only a stored flag in this stub and shows no window, unlike Excel, where
        /// setting it to true shows the application window.
        /// </summary>
        public bool Visible { get; set; }
        /// <summary>
        /// Quit does nothing in this stub, unlike Excel, which ends the application; workbooks that
        /// are still open stay in the Workbooks list.
        /// </summary>
        public void Quit() { }
    }

    public class Workbooks
    {
        private readonly Application app;
        private readonly List<Workbook> open = new List<Workbook>();
        internal Workbooks(Application app) { this.app = app; }
        public int Count => open.Count;

        public Workbook Open(string Filename)
        {
            IWorkbook book;
            if (Path.GetExtension(Filename).Equals(".csv", StringComparison.OrdinalIgnoreCase))
                book = ReadCsv(Filename);
            else
                using (var fs = new FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                    book = WorkbookFactory.Create(fs);
            var wb = new Workbook(this, book, Filename);
            open.Add(wb);
            return wb;
        }

        /// <summary>A new workbook of one empty sheet.</summary>
        public Workbook Add()
        {
            IWorkbook book = new HSSFWorkbook();
            book.CreateSheet("Sheet1");
            var wb = new Workbook(this, book, null);
            open.Add(wb);
            return wb;
        }

        internal void Closed(Workbook wb) => open.Remove(wb);

        private static IWorkbook ReadCsv(string fileName)
        {
            IWorkbook book = new HSSFWorkbook();
            ISheet sheet = book.CreateSheet(Path.GetFileNameWithoutExtension(fileName));
            using (var parser = new TextFieldParser(fileName) { TextFieldType = FieldType.Delimited, HasFieldsEnclosedInQuotes = true })
            {
                parser.SetDelimiters(",");
                for (int r = 0; !parser.EndOfData; r++)
                {
                    string[] fields = parser.ReadFields();
                    IRow row = sheet.CreateRow(r);
                    for (int c = 0; c < fields.Length; c++)
                    {
                        if (fields[c].Length == 0) continue;
                        if (double.TryParse(fields[c], out double d)) row.CreateCell(c).SetCellValue(d);
                        else row.CreateCell(c).SetCellValue(fields[c]);
                    }
                }
            }
            return book;
        }
    }

    public class Workbook
    {
        private readonly Workbooks owner;
        internal readonly IWorkbook Book;
        internal readonly DataFormatter Formatter = new DataFormatter();
        internal readonly IFormulaEvaluator Evaluator;
        private string fullName;

        internal Workbook(Workbooks owner, IWorkbook book, string fullName)
        {
            this.owner = owner; Book = book; this.fullName = fullName;
            Evaluator = book.GetCreationHelper().CreateFormulaEvaluator();
            Worksheets = new Sheets(this);
        }

        public Sheets Worksheets { get; }
        public Sheets Sheets => Worksheets;
        public string FullName => fullName;

        public void SaveAs(object Filename)
        {
            string name = Convert.ToString(Filename);
            IWorkbook target = Book;
            if (Path.GetExtension(name).Equals(".xlsx", StringComparison.OrdinalIgnoreCase) && Book is HSSFWorkbook)
                target = CopyTo(new XSSFWorkbook());
            using (var fs = new FileStream(name, FileMode.Create, FileAccess.Write)) target.Write(fs);
            fullName = name;
        }

        /// <summary>Copies the cell values (not the formats) into another kind of workbook.</summary>
        private IWorkbook CopyTo(IWorkbook target)
        {
            for (int i = 0; i < Book.NumberOfSheets; i++)
            {
                ISheet from = Book.GetSheetAt(i), to = target.CreateSheet(from.SheetName);
                foreach (IRow row in from)
                {
                    IRow r = to.CreateRow(row.RowNum);
                    foreach (ICell cell in row)
                    {
                        ICell c = r.CreateCell(cell.ColumnIndex);
                        if (cell.CellType == CellType.Numeric) c.SetCellValue(cell.NumericCellValue);
                        else if (cell.CellType == CellType.Boolean) c.SetCellValue(cell.BooleanCellValue);
                        else c.SetCellValue(Formatter.FormatCellValue(cell, Evaluator));
                    }
                }
                for (int c = 0; c <= 255; c++) if (from.GetColumnWidth(c) != from.DefaultColumnWidth * 256) to.SetColumnWidth(c, from.GetColumnWidth(c));
            }
            return target;
        }

        /// <summary>Closes the workbook; a true SaveChanges writes it back to its file first.</summary>
        public void Close(object SaveChanges = null, object Filename = null)
        {
            // An omitted or false SaveChanges closes the workbook here without saving, unlike
            // Excel, which asks the user what to do when SaveChanges is omitted and the workbook
            // has unsaved changes.
            if (SaveChanges is bool save && save && (Filename != null || fullName != null)) SaveAs(Filename ?? fullName);
            Book.Close();
            owner.Closed(this);
        }
    }

    public class Sheets
    {
        private readonly Workbook book;
        internal Sheets(Workbook book) { this.book = book; }
        public int Count => book.Book.NumberOfSheets;

        /// <summary>A sheet by its 1-based number or by its name.</summary>
        public object this[object Index]
        {
            get
            {
                ISheet s = Index is string name ? book.Book.GetSheet(name) : book.Book.GetSheetAt(Convert.ToInt32(Index) - 1);
                if (s == null) throw new COMException("Invalid index.", unchecked((int)0x8002000B));
                return new Worksheet(book, s);
            }
        }
    }

    public class Worksheet
    {
        internal readonly Workbook Book;
        internal readonly ISheet Sheet;
        internal Worksheet(Workbook book, ISheet sheet) { Book = book; Sheet = sheet; }

        public string Name => Sheet.SheetName;

        /// <summary>The cells of the whole sheet.</summary>
        public Range Cells => new Range(this, 0, 0, 65535, 255);

        /// <summary>From the first used cell to the last one (A1 alone on an empty sheet).</summary>
        public Range UsedRange
        {
            get
            {
                int r0 = -1, r1 = 0, c0 = int.MaxValue, c1 = 0;
                foreach (IRow row in Sheet)
                {
                    if (row.LastCellNum <= 0) continue;
                    if (r0 < 0) r0 = row.RowNum;
                    r1 = row.RowNum;
                    c0 = Math.Min(c0, row.FirstCellNum);
                    c1 = Math.Max(c1, row.LastCellNum - 1);
                }
                return r0 < 0 ? new Range(this, 0, 0, 0, 0) : new Range(this, r0, c0, r1, c1);
            }
        }

        /// <summary>A range given as "A1", "A1:X20", or from one cell or range to another.</summary>
        public Range Range(object Cell1, object Cell2 = null)
        {
            Range a = Cell1 as Range ?? Parse(Convert.ToString(Cell1));
            if (Cell2 == null) return a;
            Range b = Cell2 as Range ?? Parse(Convert.ToString(Cell2));
            return new Range(this, Math.Min(a.Row0, b.Row0), Math.Min(a.Col0, b.Col0), Math.Max(a.Row1, b.Row1), Math.Max(a.Col1, b.Col1));
        }

        private Range Parse(string address)
        {
            string[] parts = address.Replace("$", "").Split(':');
            var a = new CellReference(parts[0]);
            var b = new CellReference(parts[parts.Length - 1]);
            return new Range(this, a.Row, a.Col, b.Row, b.Col);
        }
    }

    /// <summary>A block of cells, rows and columns counted from 0 inside; Excel's numbers count from 1.</summary>
    public class Range
    {
        private readonly Worksheet ws;
        internal readonly int Row0, Col0, Row1, Col1;
        private readonly char counts;   // what Count counts: 'c'ells, 'r'ows or co'l'umns

        internal Range(Worksheet ws, int row0, int col0, int row1, int col1, char counts = 'c')
        {
            this.ws = ws; Row0 = row0; Col0 = col0; Row1 = row1; Col1 = col1; this.counts = counts;
        }

        /// <summary>The cell at a 1-based row and column of this range.</summary>
        public object this[object RowIndex, object ColumnIndex]
        {
            get
            {
                int r = Row0 + Convert.ToInt32(RowIndex) - 1, c = Col0 + Convert.ToInt32(ColumnIndex) - 1;
                return new Range(ws, r, c, r, c);
            }
            set
            {
                int r = Row0 + Convert.ToInt32(RowIndex) - 1, c = Col0 + Convert.ToInt32(ColumnIndex) - 1;
                SetCell(r, c, value is Range cell ? cell.Value : value);
            }
        }

        public int Row => Row0 + 1;
        public int Column => Col0 + 1;
        public int Count => counts == 'r' ? Row1 - Row0 + 1 : counts == 'l' ? Col1 - Col0 + 1 : (Row1 - Row0 + 1) * (Col1 - Col0 + 1);
        public Range Rows => new Range(ws, Row0, Col0, Row1, Col1, 'r');
        public Range Columns => new Range(ws, Row0, Col0, Row1, Col1, 'l');
        /// <summary>
        /// The column stops at 65,536 rows here (the .xls limit), unlike Excel, where an entire
        /// column of an .xlsx workbook has 1,048,576 rows.
        /// </summary>
        public Range EntireColumn => new Range(ws, 0, Col0, 65535, Col1);
        public Range Resize(object RowSize, object ColumnSize) =>
            new Range(ws, Row0, Col0, Row0 + Convert.ToInt32(RowSize) - 1, Col0 + Convert.ToInt32(ColumnSize) - 1);

        /// <summary>The first cell's text as shown: its value in its number format.</summary>
        public string Text
        {
            get
            {
                ICell cell = ws.Sheet.GetRow(Row0)?.GetCell(Col0);
                return cell == null ? "" : ws.Book.Formatter.FormatCellValue(cell, ws.Book.Evaluator);
            }
        }

        /// <summary>One cell's value (number, text, true/false or Nothing); set with a 2-D array to fill the range.</summary>
        public object Value
        {
            // Only the first cell's value comes back in this stub, unlike Excel, which returns a
            // 2-D array for a range of several cells; a date cell gives its serial number here,
            // where Excel's Value gives a date.
            get
            {
                ICell cell = ws.Sheet.GetRow(Row0)?.GetCell(Col0);
                if (cell == null) return null;
                CellType t = cell.CellType == CellType.Formula ? ws.Book.Evaluator.Evaluate(cell).CellType : cell.CellType;
                switch (t)
                {
                    case CellType.Numeric: return cell.CellType == CellType.Formula ? ws.Book.Evaluator.Evaluate(cell).NumberValue : cell.NumericCellValue;
                    case CellType.Boolean: return cell.CellType == CellType.Formula ? ws.Book.Evaluator.Evaluate(cell).BooleanValue : cell.BooleanCellValue;
                    case CellType.String: return cell.CellType == CellType.Formula ? ws.Book.Evaluator.Evaluate(cell).StringValue : cell.StringCellValue;
                    default: return null;
                }
            }
            set
            {
                if (value is Array a && a.Rank == 2)
                {
                    int lr = a.GetLowerBound(0), lc = a.GetLowerBound(1);
                    for (int r = 0; r <= Row1 - Row0 && r < a.GetLength(0); r++)
                        for (int c = 0; c <= Col1 - Col0 && c < a.GetLength(1); c++)
                            SetCell(Row0 + r, Col0 + c, a.GetValue(lr + r, lc + c));
                }
                else
                    for (int r = Row0; r <= Row1; r++)
                        for (int c = Col0; c <= Col1; c++) SetCell(r, c, value);
            }
        }

        /// <summary>Fits each column of the range to the widest text in it.</summary>
        public object AutoFit()
        {
            var measure = new System.Collections.Generic.Dictionary<int, int>();
            foreach (IRow row in ws.Sheet)
                foreach (ICell cell in row)
                {
                    if (cell.ColumnIndex < Col0 || cell.ColumnIndex > Col1) continue;
                    int len = ws.Book.Formatter.FormatCellValue(cell, ws.Book.Evaluator).Length;
                    measure[cell.ColumnIndex] = Math.Max(measure.TryGetValue(cell.ColumnIndex, out int m) ? m : 0, len);
                }
            foreach (var kv in measure) ws.Sheet.SetColumnWidth(kv.Key, Math.Min(255, kv.Value + 2) * 256);
            return true;
        }

        private void SetCell(int r, int c, object value)
        {
            IRow row = ws.Sheet.GetRow(r) ?? ws.Sheet.CreateRow(r);
            ICell cell = row.GetCell(c) ?? row.CreateCell(c);
            switch (value)
            {
                case null: cell.SetBlank(); break;
                case bool b: cell.SetCellValue(b); break;
                case string s: cell.SetCellValue(s); break;
                case DateTime d: cell.SetCellValue(d); break;
                default:
                    if (value is IConvertible && double.TryParse(Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out double n))
                        cell.SetCellValue(n);
                    else cell.SetCellValue(Convert.ToString(value));
                    break;
            }
        }
    }
}
