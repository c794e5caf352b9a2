// Stand-in for the Excel interop assembly (Microsoft.Office.Interop.Excel). There is no Excel here, so the
// members the program calls read and write real .xls/.xlsx files through NPOI: Workbooks.Open loads a file,
// Cells/Range/Rows/Columns address it, Value/Value2/Text and the formatting members change it, SaveAs writes it.
// A visible workbook is not shown anywhere; Close discards unsaved changes.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;
using NPOI.XSSF.UserModel;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlFileFormat { xlWorkbookNormal = -4143 }
    public enum XlBorderWeight { xlThin = 2, xlMedium = -4138 }
    public enum XlColorIndex { xlColorIndexAutomatic = -4105 }

    [ComImport, Guid("ef9256d4-0e9f-4284-896c-aa0d4c2e553f"), CoClass(typeof(ApplicationClass))]
    public interface Application
    {
        Workbooks Workbooks { get; }
        Sheets Sheets { get; }
        bool Visible { get; set; }
        void Quit();
    }

    public interface Workbooks
    {
        Workbook Open(string Filename);
    }

    [ComImport, Guid("102883b3-1d98-4557-a196-f2ebbbfc7895"), CoClass(typeof(WorkbookClass))]
    public interface Workbook
    {
        Sheets Worksheets { get; }
        void Activate();
        void Unprotect(object Password = null);
        void SaveAs(object Filename, object FileFormat = null);
        void Close(object SaveChanges = null);
    }

    public interface Sheets
    {
        [IndexerName("_Default")] object this[object Index] { get; }
        object Item(object Index);
    }

    [ComImport, Guid("f6ef7c05-8f14-4cad-9f02-72c471ae40b1"), CoClass(typeof(WorksheetClass))]
    public interface Worksheet
    {
        Range Cells { get; }
        Range Rows { get; }
        Range Columns { get; }
        Range Range(object Cell1, object Cell2 = null);
        void Unprotect(object Password = null);
    }

    public interface Range
    {
        [IndexerName("_Default")] object this[object RowIndex, object ColumnIndex = null] { get; set; }
        object Item(object RowIndex, object ColumnIndex = null);
        object Value { get; set; }
        object Value2 { get; set; }
        object Text { get; }
        Font Font { get; }
        object WrapText { get; set; }
        object NumberFormat { get; set; }
        object MergeCells { get; set; }
        void Merge(object Across = null);
        object ColumnWidth { get; set; }
        object RowHeight { get; set; }
        Range EntireRow { get; }
        Range EntireColumn { get; }
        object BorderAround(object LineStyle = null, XlBorderWeight Weight = XlBorderWeight.xlThin,
            XlColorIndex ColorIndex = XlColorIndex.xlColorIndexAutomatic, object Color = null);
    }

    public interface Font
    {
        object Bold { get; set; }
    }

    public class ApplicationClass : Application
    {
        private readonly WorkbooksImpl workbooks;
        internal WorkbookClass ActiveWorkbook;

        public ApplicationClass() { workbooks = new WorkbooksImpl(this); }

        public Workbooks Workbooks => workbooks;
        public Sheets Sheets => (ActiveWorkbook ?? throw new InvalidOperationException("No workbook is open.")).Worksheets;
        public bool Visible { get; set; }

        public void Quit()
        {
            foreach (var wb in workbooks.OpenWorkbooks.ToArray()) wb.Close(false);
        }
    }

    internal class WorkbooksImpl : Workbooks
    {
        private readonly ApplicationClass app;
        internal readonly List<WorkbookClass> OpenWorkbooks = new List<WorkbookClass>();
        internal WorkbooksImpl(ApplicationClass app) { this.app = app; }

        public Workbook Open(string Filename)
        {
            // The file is read whole and its stream closed at once, so it is not held open or
            // locked while the workbook is open, unlike Excel.
            IWorkbook book;
            using (var fs = new FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                book = WorkbookFactory.Create(fs);
            var wb = new WorkbookClass(book, app);
            OpenWorkbooks.Add(wb);
            app.ActiveWorkbook = wb;
            return wb;
        }
    }

    public class WorkbookClass : Workbook
    {
        internal IWorkbook Book;
        internal readonly ApplicationClass App;
        private readonly SheetsImpl sheets;
        private readonly Dictionary<ISheet, WorksheetClass> sheetObjects = new Dictionary<ISheet, WorksheetClass>();

        public WorkbookClass() : this(new HSSFWorkbook(), null) { Book.CreateSheet("Sheet1"); }

        internal WorkbookClass(IWorkbook book, ApplicationClass app)
        {
            Book = book;
            App = app;
            sheets = new SheetsImpl(this);
        }

        private DataFormatter formatter;
        private IFormulaEvaluator evaluator;
        private IWorkbook evaluatorBook;

        internal string FormatCell(ICell cell)
        {
            if (evaluatorBook != Book)
            {
                formatter = new DataFormatter(CultureInfo.CurrentCulture);
                evaluator = Book.GetCreationHelper().CreateFormulaEvaluator();
                evaluatorBook = Book;
            }
            return formatter.FormatCellValue(cell, evaluator);
        }

        internal WorksheetClass SheetObject(ISheet sheet)
        {
            if (!sheetObjects.TryGetValue(sheet, out var ws)) sheetObjects[sheet] = ws = new WorksheetClass(this, sheet);
            return ws;
        }

        public Sheets Worksheets => sheets;

        public void Activate() { if (App != null) App.ActiveWorkbook = this; }

        /// <summary>
        /// The password is ignored and only an .xlsx workbook structure is unlocked, while an .xls
        /// workbook is left as it is; Excel checks the password and fails on a wrong one.
        /// </summary>
        public void Unprotect(object Password = null)
        {
            (Book as XSSFWorkbook)?.UnlockStructure();
        }

        // -4143 (xlWorkbookNormal) and 56 write the 97-2003 .xls format, 51 writes .xlsx; with no format the
        // file name's extension decides.
        public void SaveAs(object Filename, object FileFormat = null)
        {
            // An existing file is overwritten without the prompt Excel may show. Any format code
            // other than these three also falls to the extension, where Excel would write that
            // format.
            string path = Convert.ToString(Filename);
            bool xls;
            int format = FileFormat == null || FileFormat is Missing ? 0 : Convert.ToInt32(FileFormat);
            if (format == (int)XlFileFormat.xlWorkbookNormal || format == 56) xls = true;
            else if (format == 51) xls = false;
            else xls = !path.EndsWith("x", StringComparison.OrdinalIgnoreCase);
            if (xls != Book is HSSFWorkbook)
            {
                IWorkbook target = xls ? (IWorkbook)new HSSFWorkbook() : new XSSFWorkbook();
                // Formulas come over only as their cached results, so after a change between .xls
                // and .xlsx the saved file holds no formulas, unlike Excel.
                Copy(Book, target);
                Book = target;
                sheetObjects.Clear();
            }
            using (var fs = new FileStream(path, FileMode.Create, FileAccess.Write))
                Book.Write(fs, false);
        }

        public void Close(object SaveChanges = null)
        {
            // SaveChanges is ignored, so nothing is written even when it is true, unlike Excel,
            // which saves first.
            if (App == null) return;
            ((WorkbooksImpl)App.Workbooks).OpenWorkbooks.Remove(this);
            if (App.ActiveWorkbook == this) App.ActiveWorkbook = null;
        }

        // Values, merged areas, widths, heights and the formatting the program sets (bold, wrap, number format).
        private static void Copy(IWorkbook from, IWorkbook to)
        {
            var styles = new Dictionary<short, ICellStyle>();
            for (int s = 0; s < from.NumberOfSheets; s++)
            {
                ISheet src = from.GetSheetAt(s), dst = to.CreateSheet(src.SheetName);
                for (int m = 0; m < src.NumMergedRegions; m++) dst.AddMergedRegionUnsafe(src.GetMergedRegion(m));
                int maxCol = 0;
                for (int r = src.FirstRowNum; r <= src.LastRowNum; r++)
                {
                    IRow sr = src.GetRow(r);
                    if (sr == null) continue;
                    IRow dr = dst.CreateRow(r);
                    if (sr.IsFormatted || sr.Height != src.DefaultRowHeight) dr.HeightInPoints = sr.HeightInPoints;
                    maxCol = Math.Max(maxCol, sr.LastCellNum);
                    foreach (ICell sc in sr.Cells)
                    {
                        ICell dc = dr.CreateCell(sc.ColumnIndex);
                        CellType type = sc.CellType == CellType.Formula ? sc.CachedFormulaResultType : sc.CellType;
                        switch (type)
                        {
                            case CellType.Numeric: dc.SetCellValue(sc.NumericCellValue); break;
                            case CellType.String: dc.SetCellValue(sc.StringCellValue); break;
                            case CellType.Boolean: dc.SetCellValue(sc.BooleanCellValue); break;
                        }
                        if (!styles.TryGetValue(sc.CellStyle.Index, out var st))
                        {
                            ICellStyle ss = sc.CellStyle;
                            st = to.CreateCellStyle();
                            st.WrapText = ss.WrapText;
                            st.DataFormat = to.CreateDataFormat().GetFormat(ss.GetDataFormatString() ?? "General");
                            st.BorderTop = ss.BorderTop; st.BorderBottom = ss.BorderBottom;
                            st.BorderLeft = ss.BorderLeft; st.BorderRight = ss.BorderRight;
                            IFont sf = ss.GetFont(from), df = to.CreateFont();
                            df.IsBold = sf.IsBold; df.FontName = sf.FontName; df.FontHeightInPoints = sf.FontHeightInPoints;
                            st.SetFont(df);
                            styles[sc.CellStyle.Index] = st;
                        }
                        dc.CellStyle = st;
                    }
                }
                for (int c = 0; c < maxCol; c++) dst.SetColumnWidth(c, Math.Min(src.GetColumnWidth(c), 255 * 256));
            }
        }
    }

    internal class SheetsImpl : Sheets
    {
        private readonly WorkbookClass wb;
        internal SheetsImpl(WorkbookClass wb) { this.wb = wb; }

        [IndexerName("_Default")] public object this[object Index] => Item(Index);

        public object Item(object Index)
        {
            ISheet sheet = Index is string name ? wb.Book.GetSheet(name) : wb.Book.GetSheetAt(Convert.ToInt32(Index) - 1);
            // A missing sheet throws ArgumentException here, where Excel raises a COM error.
            if (sheet == null) throw new ArgumentException("No sheet " + Index);
            return wb.SheetObject(sheet);
        }
    }

    public class WorksheetClass : Worksheet
    {
        internal readonly WorkbookClass Workbook;
        internal readonly ISheet Sheet;

        public WorksheetClass() : this(new WorkbookClass(), null) { }

        internal WorksheetClass(WorkbookClass wb, ISheet sheet)
        {
            Workbook = wb;
            Sheet = sheet ?? wb.Book.GetSheetAt(0);
        }

        internal int MaxRow => Workbook.Book is HSSFWorkbook ? 65536 : 1048576;
        internal int MaxCol => Workbook.Book is HSSFWorkbook ? 256 : 16384;

        public Range Cells => new RangeImpl(this, 1, 1, MaxRow, MaxCol, RangeKind.Cells);
        public Range Rows => new RangeImpl(this, 1, 1, MaxRow, MaxCol, RangeKind.Rows);
        public Range Columns => new RangeImpl(this, 1, 1, MaxRow, MaxCol, RangeKind.Columns);

        public Range Range(object Cell1, object Cell2 = null)
        {
            // Only ranges are accepted; a text address such as "A1:B2", which Excel takes, fails
            // this cast.
            var a = (RangeImpl)Cell1;
            var b = Cell2 == null || Cell2 is Missing ? a : (RangeImpl)Cell2;
            return new RangeImpl(this, Math.Min(a.R1, b.R1), Math.Min(a.C1, b.C1), Math.Max(a.R2, b.R2), Math.Max(a.C2, b.C2), RangeKind.Cells);
        }

        /// <summary>
        /// The password is ignored and protection is always removed; Excel fails on a wrong
        /// password.
        /// </summary>
        public void Unprotect(object Password = null) { Sheet.ProtectSheet(null); }
    }

    internal enum RangeKind { Cells, Rows, Columns }

    // A rectangle of 1-based rows R1..R2 and columns C1..C2. Rows/Columns ranges index by row or column.
    internal class RangeImpl : Range
    {
        internal readonly WorksheetClass Ws;
        internal readonly int R1, C1, R2, C2;
        private readonly RangeKind kind;

        internal RangeImpl(WorksheetClass ws, int r1, int c1, int r2, int c2, RangeKind kind)
        {
            Ws = ws; R1 = r1; C1 = c1; R2 = r2; C2 = c2; this.kind = kind;
        }

        private IWorkbook Book => Ws.Workbook.Book;
        private bool Whole => R1 == 1 && R2 == Ws.MaxRow || C1 == 1 && C2 == Ws.MaxCol;

        [IndexerName("_Default")]
        public object this[object RowIndex, object ColumnIndex = null]
        {
            get => Item(RowIndex, ColumnIndex);
            set => ((RangeImpl)Item(RowIndex, ColumnIndex)).Value2 = value is RangeImpl r ? r.Value2 : value;
        }

        public object Item(object RowIndex, object ColumnIndex = null)
        {
            int i = Convert.ToInt32(RowIndex);
            if (ColumnIndex != null && !(ColumnIndex is Missing))
            {
                int r = R1 + i - 1, c = C1 + Convert.ToInt32(ColumnIndex) - 1;
                return new RangeImpl(Ws, r, c, r, c, RangeKind.Cells);
            }
            if (kind == RangeKind.Rows) return new RangeImpl(Ws, R1 + i - 1, C1, R1 + i - 1, C2, RangeKind.Rows);
            if (kind == RangeKind.Columns) return new RangeImpl(Ws, R1, C1 + i - 1, R2, C1 + i - 1, RangeKind.Columns);
            int width = C2 - C1 + 1, row = R1 + (i - 1) / width, col = C1 + (i - 1) % width;
            return new RangeImpl(Ws, row, col, row, col, RangeKind.Cells);
        }

        private ICell FirstCell(bool create)
        {
            IRow row = Ws.Sheet.GetRow(R1 - 1) ?? (create ? Ws.Sheet.CreateRow(R1 - 1) : null);
            if (row == null) return null;
            return row.GetCell(C1 - 1) ?? (create ? row.CreateCell(C1 - 1) : null);
        }

        // Every cell of the rectangle (created as needed); for whole rows or columns only the cells that exist.
        private IEnumerable<ICell> AllCells()
        {
            bool create = !Whole;
            for (int r = R1; r <= Math.Min(R2, create ? R2 : Ws.Sheet.LastRowNum + 1); r++)
            {
                IRow row = Ws.Sheet.GetRow(r - 1) ?? (create ? Ws.Sheet.CreateRow(r - 1) : null);
                if (row == null) continue;
                for (int c = C1; c <= Math.Min(C2, create ? C2 : (int)row.LastCellNum); c++)
                {
                    ICell cell = row.GetCell(c - 1) ?? (create ? row.CreateCell(c - 1) : null);
                    if (cell != null) yield return cell;
                }
            }
        }

        private static object CellValue(ICell cell, bool dates)
        {
            if (cell == null) return null;
            CellType type = cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType;
            switch (type)
            {
                case CellType.Numeric:
                    if (dates && DateUtil.IsCellDateFormatted(cell)) return cell.DateCellValue;
                    return cell.NumericCellValue;
                case CellType.String: return cell.StringCellValue;
                case CellType.Boolean: return cell.BooleanCellValue;
                case CellType.Error: return (int)cell.ErrorCellValue;
                default: return null;
            }
        }

        private void SetCellValue(ICell cell, object value)
        {
            switch (value)
            {
                case null: case DBNull _: cell.SetBlank(); break;
                case bool b: cell.SetCellValue(b); break;
                case DateTime d:
                    // As in Excel, a date given to a cell without a date format gets the short date format.
                    cell.SetCellValue(d);
                    if (!DateUtil.IsCellDateFormatted(cell)) CellUtil.SetCellStyleProperty(cell, CellUtil.DATA_FORMAT, (short)14);
                    break;
                case string s:
                    // Text typed into a cell that is not formatted as text ("@") becomes a number when it reads as one.
                    if (cell.CellStyle.GetDataFormatString() != "@" && s.Trim().Length > 0 &&
                        double.TryParse(s, NumberStyles.Float, CultureInfo.CurrentCulture, out double n))
                        cell.SetCellValue(n);
                    else
                        cell.SetCellValue(s);
                    break;
                default:
                    if (value is IConvertible conv && conv.GetTypeCode() >= TypeCode.SByte && conv.GetTypeCode() <= TypeCode.Decimal)
                        cell.SetCellValue(Convert.ToDouble(value));
                    else
                        cell.SetCellValue(Convert.ToString(value));
                    break;
            }
        }

        public object Value2
        {
            // Only the first cell is read, even for a larger range, where Excel returns a
            // two-dimensional array; an error cell gives NPOI's error code, not Excel's error
            // value.
            get => CellValue(FirstCell(false), false);
            // Every cell gets the same value; an array is not spread over the cells as Excel does
            // but stored as its text.
            set { foreach (ICell cell in AllCells()) SetCellValue(cell, value); }
        }

        public object Value
        {
            get => CellValue(FirstCell(false), true);
            set => Value2 = value;
        }

        public object Text
        {
            get
            {
                // Only the first cell's text is given, without the #### that Excel shows in a
                // column too narrow for it.
                ICell cell = FirstCell(false);
                if (cell == null) return "";
                return Ws.Workbook.FormatCell(cell);
            }
        }

        public Font Font => new FontImpl(this);

        public object WrapText
        {
            get => FirstCell(false)?.CellStyle.WrapText ?? false;
            set { foreach (ICell cell in AllCells()) CellUtil.SetCellStyleProperty(cell, CellUtil.WRAP_TEXT, Convert.ToBoolean(value)); }
        }

        public object NumberFormat
        {
            get => FirstCell(false)?.CellStyle.GetDataFormatString() ?? "General";
            set
            {
                short format = Book.CreateDataFormat().GetFormat(Convert.ToString(value));
                foreach (ICell cell in AllCells()) CellUtil.SetCellStyleProperty(cell, CellUtil.DATA_FORMAT, format);
            }
        }

        /// <summary>
        /// Across is ignored: the whole rectangle becomes one merged area, where Excel with Across
        /// true merges each row on its own.
        /// </summary>
        public void Merge(object Across = null) => MergeCells = true;

        public object MergeCells
        {
            get
            {
                for (int i = 0; i < Ws.Sheet.NumMergedRegions; i++)
                    if (Ws.Sheet.GetMergedRegion(i).IsInRange(R1 - 1, C1 - 1)) return true;
                return false;
            }
            set
            {
                var area = new CellRangeAddress(R1 - 1, R2 - 1, C1 - 1, C2 - 1);
                // Merging replaces any merged area it overlaps, as in Excel.
                for (int i = Ws.Sheet.NumMergedRegions - 1; i >= 0; i--)
                    if (Ws.Sheet.GetMergedRegion(i).Intersects(area)) Ws.Sheet.RemoveMergedRegion(i);
                if (Convert.ToBoolean(value) && (R1 != R2 || C1 != C2)) Ws.Sheet.AddMergedRegion(area);
            }
        }

        // Column width in characters; row height in points.
        public object ColumnWidth
        {
            get => Ws.Sheet.GetColumnWidth(C1 - 1) / 256.0;
            set
            {
                // Widths outside 0..255 are clamped here, where Excel rejects them.
                int width = (int)Math.Round(Math.Min(255, Math.Max(0, Convert.ToDouble(value))) * 256);
                for (int c = C1; c <= C2; c++) Ws.Sheet.SetColumnWidth(c - 1, width);
            }
        }

        public object RowHeight
        {
            get => (double)(Ws.Sheet.GetRow(R1 - 1)?.HeightInPoints ?? Ws.Sheet.DefaultRowHeightInPoints);
            set
            {
                // No upper limit is checked, unlike Excel, which rejects heights above 409 points.
                for (int r = R1; r <= R2; r++)
                    (Ws.Sheet.GetRow(r - 1) ?? Ws.Sheet.CreateRow(r - 1)).HeightInPoints = (float)Convert.ToDouble(value);
            }
        }

        public Range EntireRow => new RangeImpl(Ws, R1, 1, R2, Ws.MaxCol, RangeKind.Rows);
        public Range EntireColumn => new RangeImpl(Ws, 1, C1, Ws.MaxRow, C2, RangeKind.Columns);

        public object BorderAround(object LineStyle = null, XlBorderWeight Weight = XlBorderWeight.xlThin,
            XlColorIndex ColorIndex = XlColorIndex.xlColorIndexAutomatic, object Color = null)
        {
            // Line style, color index and color are ignored; only the weight picks the border
            // style.
            BorderStyle style = Weight == XlBorderWeight.xlMedium ? BorderStyle.Medium
                : (int)Weight == 4 ? BorderStyle.Thick : (int)Weight == 1 ? BorderStyle.Hair : BorderStyle.Thin;
            foreach (ICell cell in AllCells()) { }   // the edge cells must exist for the borders to hold
            var area = new CellRangeAddress(R1 - 1, R2 - 1, C1 - 1, C2 - 1);
            RegionUtil.SetBorderTop(style, area, Ws.Sheet);
            RegionUtil.SetBorderBottom(style, area, Ws.Sheet);
            RegionUtil.SetBorderLeft(style, area, Ws.Sheet);
            RegionUtil.SetBorderRight(style, area, Ws.Sheet);
            return true;
        }

        internal void SetBold(bool bold)
        {
            foreach (ICell cell in AllCells())
            {
                IFont f = cell.CellStyle.GetFont(Book);
                if (f.IsBold == bold) continue;
                IFont match = Book.FindFont(bold, f.Color, (short)f.FontHeight, f.FontName, f.IsItalic, f.IsStrikeout, f.TypeOffset, f.Underline);
                if (match == null)
                {
                    match = Book.CreateFont();
                    match.IsBold = bold; match.Color = f.Color; match.FontHeight = f.FontHeight; match.FontName = f.FontName;
                    match.IsItalic = f.IsItalic; match.IsStrikeout = f.IsStrikeout; match.TypeOffset = f.TypeOffset; match.Underline = f.Underline;
                }
                CellUtil.SetFont(cell, match);
            }
        }

        internal bool IsBold => FirstCell(false)?.CellStyle.GetFont(Book).IsBold ?? false;
    }

    internal class FontImpl : Font
    {
        private readonly RangeImpl range;
        internal FontImpl(RangeImpl range) { this.range = range; }

        public object Bold
        {
            get => range.IsBold;
            set => range.SetBold(Convert.ToBoolean(value));
        }
    }
}
