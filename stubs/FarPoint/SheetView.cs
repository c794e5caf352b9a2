// Replacement for the FarPoint Spread grid: one sheet (SheetView) with its data, headers, selection,
// data binding and range operations, written from the calls 005_BrivoTra makes.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using FarPoint.Win;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    public class SheetView : ISupportInitialize
    {
        internal readonly Area DataArea, ColumnHeaderArea, RowHeaderArea;
        internal FpSpread Owner;
        private int _init;
        private readonly List<CellRange> _selections = new List<CellRange>();
        private List<DataRow> _boundRows;
        private DataTable _boundTable;
        private object _dataSource;

        public event EventHandler<SheetViewEventArgs> CellChanged;

        public SheetView()
        {
            var rows = new Axis(20); var cols = new Axis(64);
            var hdrRows = new Axis(20); var hdrCols = new Axis(36);
            DataArea = new Area(this, AreaKind.Data, new CellStore(), rows, cols, new StyleInfo());
            ColumnHeaderArea = new Area(this, AreaKind.ColumnHeader, new CellStore(), hdrRows, cols, new StyleInfo());
            RowHeaderArea = new Area(this, AreaKind.RowHeader, new CellStore(), rows, hdrCols, new StyleInfo());
            DataArea.Style.Changed = ColumnHeaderArea.Style.Changed = RowHeaderArea.Style.Changed = Repaint;
            SheetCornerStyle.Changed = Repaint;
            ColumnHeader = new SheetColumnHeader(this);
            RowHeader = new SheetRowHeader(this);
            RowFilter = new RowFilter(this);
            rows.Inserted += (at, n) =>
            {
                DataArea.Store.InsertRows(at, n); RowHeaderArea.Store.InsertRows(at, n);
                if (_boundRows != null && at <= _boundRows.Count) _boundRows.InsertRange(at, new DataRow[n]);
                if (ActiveRowIndex >= at && ActiveRowIndex < rows.Count - n) ActiveRowIndex += n;
            };
            rows.Removed += (at, n) =>
            {
                DataArea.Store.RemoveRows(at, n); RowHeaderArea.Store.RemoveRows(at, n);
                if (_boundRows != null && at < _boundRows.Count) _boundRows.RemoveRange(at, Math.Min(n, _boundRows.Count - at));
                if (ActiveRowIndex >= rows.Count) ActiveRowIndex = Math.Max(0, rows.Count - 1);
                _selections.Clear();
            };
            cols.Inserted += (at, n) => { DataArea.Store.InsertCols(at, n); ColumnHeaderArea.Store.InsertCols(at, n); };
            cols.Removed += (at, n) =>
            {
                DataArea.Store.RemoveCols(at, n); ColumnHeaderArea.Store.RemoveCols(at, n);
                if (ActiveColumnIndex >= cols.Count) ActiveColumnIndex = Math.Max(0, cols.Count - 1);
            };
            hdrRows.Inserted += (at, n) => ColumnHeaderArea.Store.InsertRows(at, n);
            hdrRows.Removed += (at, n) => ColumnHeaderArea.Store.RemoveRows(at, n);
            hdrCols.Inserted += (at, n) => RowHeaderArea.Store.InsertCols(at, n);
            hdrCols.Removed += (at, n) => RowHeaderArea.Store.RemoveCols(at, n);
            hdrRows.Count = 1; hdrCols.Count = 1;
            rows.Count = DefaultRows; cols.Count = DefaultColumns;
        }

        // Designer code leaves the counts out when it keeps these; it then reaches rows up to 199.
        private const int DefaultRows = 500, DefaultColumns = 26;

        // ---- plumbing ----
        internal Font SpreadFont => Owner?.Font ?? System.Windows.Forms.Control.DefaultFont;
        internal void Repaint() { if (_init == 0 && Owner != null && !Owner.IsDisposed) Owner.Invalidate(); }
        public void BeginInit() { _init++; }
        public void EndInit() { if (_init > 0) _init--; Repaint(); }

        internal void OnCellDataChanged(Area area, int r, int c, object value)
        {
            if (area.Kind == AreaKind.Data)
            {
                WriteBack(r, c, value);
                if (_init == 0) CellChanged?.Invoke(this, new SheetViewEventArgs(r, c));
            }
            Repaint();
        }

        // ---- shape ----
        public string SheetName { get; set; } = "Sheet1";
        public bool Visible { get; set; } = true;
        public bool Protect { get; set; } = true;
        public Cells Cells => new Cells(DataArea);
        public Columns Columns => new Columns(DataArea);
        public Rows Rows => new Rows(DataArea);
        public SheetColumnHeader ColumnHeader { get; }
        public SheetRowHeader RowHeader { get; }
        public RowFilter RowFilter { get; }

        public int RowCount { get => DataArea.RowAxis.Count; set { DataArea.RowAxis.Count = value; Repaint(); } }
        public int ColumnCount { get => DataArea.ColAxis.Count; set { DataArea.ColAxis.Count = value; Repaint(); } }

        /// <summary>One past the last row that holds data.</summary>
        public int NonEmptyRowCount
        {
            get { int n = 0; foreach (var kv in DataArea.Store.All) if (kv.Value.HasData && kv.Key.Item1 + 1 > n) n = kv.Key.Item1 + 1; return Math.Min(n, RowCount); }
        }

        /// <summary>One past the last column that holds data.</summary>
        public int NonEmptyColumnCount
        {
            get { int n = 0; foreach (var kv in DataArea.Store.All) if (kv.Value.HasData && kv.Key.Item2 + 1 > n) n = kv.Key.Item2 + 1; return Math.Min(n, ColumnCount); }
        }

        public void AddRows(int row, int count) { DataArea.RowAxis.Insert(row, count); Repaint(); }
        public void AddUnboundRows(int row, int count) => AddRows(row, count);
        public void RemoveRows(int row, int count) { DataArea.RowAxis.Remove(row, count); Repaint(); }
        public void AddColumns(int column, int count) { DataArea.ColAxis.Insert(column, count); Repaint(); }
        public void RemoveColumns(int column, int count) { DataArea.ColAxis.Remove(column, count); Repaint(); }

        public void AddColumnHeaderSpanCell(int row, int column, int rowCount, int columnCount)
        {
            var d = ColumnHeaderArea.Store.Get(row, column);
            d.RowSpan = Math.Max(1, rowCount); d.ColumnSpan = Math.Max(1, columnCount);
            Repaint();
        }

        private void Norm(ref int row, ref int column, ref int rowCount, ref int columnCount)
        {
            if (row < 0) { row = 0; rowCount = RowCount; }
            if (column < 0) { column = 0; columnCount = ColumnCount; }
            if (rowCount < 0) rowCount = RowCount - row;
            if (columnCount < 0) columnCount = ColumnCount - column;
        }

        /// <summary>Clears the values (and with dataOnly False also the settings) of a block; -1 means all.</summary>
        public void ClearRange(int row, int column, int rowCount, int columnCount, bool dataOnly)
        {
            Norm(ref row, ref column, ref rowCount, ref columnCount);
            foreach (var kv in DataArea.Store.All.ToList())
            {
                int r = kv.Key.Item1, c = kv.Key.Item2;
                if (r < row || r >= row + rowCount || c < column || c >= column + columnCount) continue;
                var d = kv.Value; var had = d.HasData;
                d.Value = null; d.Formula = null;
                if (!dataOnly) DataArea.Store.Put(r, c, null);
                if (had) WriteBack(r, c, null);
            }
            Repaint();
        }

        public void CopyRange(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool dataOnly)
        {
            Norm(ref fromRow, ref fromColumn, ref rowCount, ref columnCount);
            var copy = new Dictionary<(int, int), CellData>();
            for (int r = 0; r < rowCount; r++)
                for (int c = 0; c < columnCount; c++)
                    copy[(r, c)] = DataArea.Store.Find(fromRow + r, fromColumn + c)?.Clone();
            foreach (var kv in copy)
            {
                int r = toRow + kv.Key.Item1, c = toColumn + kv.Key.Item2;
                if (dataOnly)
                {
                    var d = DataArea.Store.Get(r, c);
                    d.Value = kv.Value?.Value; d.Formula = kv.Value?.Formula;
                }
                else DataArea.Store.Put(r, c, kv.Value);
            }
            Repaint();
        }

        public void SwapRange(int fromRow, int fromColumn, int toRow, int toColumn, int rowCount, int columnCount, bool dataOnly)
        {
            Norm(ref fromRow, ref fromColumn, ref rowCount, ref columnCount);
            for (int r = 0; r < rowCount; r++)
                for (int c = 0; c < columnCount; c++)
                {
                    var a = DataArea.Store.Find(fromRow + r, fromColumn + c);
                    var b = DataArea.Store.Find(toRow + r, toColumn + c);
                    if (dataOnly)
                    {
                        var da = DataArea.Store.Get(fromRow + r, fromColumn + c); var db = DataArea.Store.Get(toRow + r, toColumn + c);
                        var v = da.Value; da.Value = db.Value; db.Value = v;
                        var f = da.Formula; da.Formula = db.Formula; db.Formula = f;
                    }
                    else { DataArea.Store.Put(fromRow + r, fromColumn + c, b); DataArea.Store.Put(toRow + r, toColumn + c, a); }
                }
            Repaint();
        }

        /// <summary>Back to an empty sheet with the starting settings.</summary>
        public void Reset()
        {
            _init++;
            Unbind();
            RowCount = 0; ColumnCount = 0; ColumnHeader.RowCount = 0; RowHeader.ColumnCount = 0;
            DataArea.RowAxis.Reset(); DataArea.ColAxis.Reset();
            DataArea.RowAxis.Default.ClearLook(); DataArea.ColAxis.Default.ClearLook();
            DataArea.Style.L.ClearLook(); ColumnHeaderArea.Style.L.ClearLook(); RowHeaderArea.Style.L.ClearLook();
            DataArea.Store.Clear(); ColumnHeaderArea.Store.Clear(); RowHeaderArea.Store.Clear();
            ColumnHeader.RowCount = 1; RowHeader.ColumnCount = 1; RowCount = DefaultRows; ColumnCount = DefaultColumns;
            _selections.Clear(); ActiveRowIndex = 0; ActiveColumnIndex = 0;
            _init--;
            Repaint();
        }

        // ---- cursor and selection ----
        public int ActiveRowIndex { get; set; }
        public int ActiveColumnIndex { get; set; }
        public Row ActiveRow => new Row(DataArea, ActiveRowIndex, ActiveRowIndex);

        public void SetActiveCell(int row, int column)
        {
            ActiveRowIndex = Math.Max(0, row); ActiveColumnIndex = Math.Max(0, column);
            _selections.Clear();
            Owner?.ActiveCellMoved(this);
            Repaint();
        }

        public CellRange[] GetSelections() => _selections.ToArray();
        public CellRange GetSelection(int index) => index >= 0 && index < _selections.Count ? _selections[index] : null;
        public int SelectionCount => _selections.Count;
        public void ClearSelection() { _selections.Clear(); Repaint(); }

        internal void AddSelection(int row, int column, int rowCount, int columnCount)
        {
            if (SelectionUnit == SelectionUnit.Row || OperationMode == OperationMode.RowMode || OperationMode == OperationMode.MultiSelect || OperationMode == OperationMode.ExtendedSelect) { column = -1; columnCount = -1; }
            if (SelectionPolicy != SelectionPolicy.MultiRange && OperationMode != OperationMode.MultiSelect && OperationMode != OperationMode.ExtendedSelect) _selections.Clear();
            _selections.Add(new CellRange(row, column, rowCount, columnCount));
            Repaint();
        }

        internal void ToggleRowSelection(int row)
        {
            var hit = _selections.FindIndex(s => s.Row == row && s.RowCount == 1);
            if (hit >= 0) _selections.RemoveAt(hit); else _selections.Add(new CellRange(row, -1, 1, -1));
            Repaint();
        }

        public bool IsSelected(int row, int column) => _selections.Any(s => s.Contains(row, column));

        // ---- appearance ----
        public ReferenceStyle ReferenceStyle { get; set; }
        public StyleInfo DefaultStyle => DataArea.Style;
        public StyleInfo SheetCornerStyle { get; } = new StyleInfo();
        public string SheetCornerStyleName { get; set; } = "";
        public PrintInfo PrintInfo { get; set; } = new PrintInfo();
        public Color GrayAreaBackColor { get; set; } = SystemColors.ControlDark;
        public VisualStyles VisualStyles { get; set; }
        public OperationMode OperationMode { get; set; }
        public int FrozenColumnCount { get; set; }
        public AlternatingRows AlternatingRows { get; } = new AlternatingRows();
        public SelectionStyles SelectionStyle { get; set; } = SelectionStyles.Both;
        public SelectionPolicy SelectionPolicy { get; set; } = SelectionPolicy.Range;
        public SelectionUnit SelectionUnit { get; set; }
        public GridLine HorizontalGridLine { get; set; } = new GridLine(GridLineType.Flat, Color.LightGray);
        public GridLine VerticalGridLine { get; set; } = new GridLine(GridLineType.Flat, Color.LightGray);
        public GridLine SheetCornerHorizontalGridLine { get; set; } = new GridLine(GridLineType.Flat, SystemColors.ControlDark);
        public GridLine SheetCornerVerticalGridLine { get; set; } = new GridLine(GridLineType.Flat, SystemColors.ControlDark);
        public Color SelectionBackColor { get; set; } = Color.FromArgb(120, SystemColors.Highlight);
        public Color SelectionForeColor { get; set; } = Color.Empty;
        public Color LockForeColor { get; set; } = Color.Empty;
        public Color LockBackColor { get; set; } = Color.Empty;

        private SheetSkin _skin;
        /// <summary>A skin sets the sheet's colours and grid lines at once.</summary>
        public SheetSkin ActiveSkin
        {
            get => _skin;
            set
            {
                _skin = value;
                if (value == null) return;
                GrayAreaBackColor = value.BackColor;
                if (!value.CellBackColor.IsEmpty) DefaultStyle.BackColor = value.CellBackColor;
                if (!value.CellForeColor.IsEmpty) DefaultStyle.ForeColor = value.CellForeColor;
                var gl = new GridLine(value.GridLines == GridLines.None ? GridLineType.None : GridLineType.Flat, value.GridLineColor);
                HorizontalGridLine = (value.GridLines & GridLines.Horizontal) != 0 ? gl : new GridLine(GridLineType.None);
                VerticalGridLine = (value.GridLines & GridLines.Vertical) != 0 ? gl : new GridLine(GridLineType.None);
                if (!value.HeaderBackColor.IsEmpty) { ColumnHeader.DefaultStyle.BackColor = value.HeaderBackColor; RowHeader.DefaultStyle.BackColor = value.HeaderBackColor; SheetCornerStyle.BackColor = value.HeaderBackColor; }
                if (!value.HeaderForeColor.IsEmpty) { ColumnHeader.DefaultStyle.ForeColor = value.HeaderForeColor; RowHeader.DefaultStyle.ForeColor = value.HeaderForeColor; }
                if (!value.SelectionBackColor.IsEmpty) SelectionBackColor = value.SelectionBackColor;
                if (!value.SelectionForeColor.IsEmpty) SelectionForeColor = value.SelectionForeColor;
                if (!value.EvenRowBackColor.IsEmpty) AlternatingRows[0].BackColor = value.EvenRowBackColor;
                if (!value.OddRowBackColor.IsEmpty) AlternatingRows[1].BackColor = value.OddRowBackColor;
                Repaint();
            }
        }

        // ---- data binding ----
        public bool DataAutoCellTypes { get; set; } = true;
        public bool DataAutoHeadings { get; set; } = true;
        public bool DataAutoSizeColumns { get; set; } = true;

        /// <summary>A DataTable, DataView or DataSet (its first table, or DataMember) shown in the sheet; edits go back to its rows.</summary>
        public object DataSource
        {
            get => _dataSource;
            set
            {
                _dataSource = value;
                DataTable t = null; DataView view = null;
                // DataMember is never read here, so a DataSet always shows its first table. In
                // Spread, SheetView.DataMember picks the table.
                if (value is DataTable dt) t = dt;
                else if (value is DataView dv) { view = dv; t = dv.Table; }
                else if (value is DataSet ds && ds.Tables.Count > 0) t = ds.Tables[0];
                // A source that is not a DataTable, DataView or DataSet with tables, such as a
                // plain list, unbinds the sheet in this stub. Spread binds lists and other list
                // sources as well.
                if (t == null) { Unbind(); Repaint(); return; }
                Bind(t, view);
            }
        }

        private void Unbind() { _boundTable = null; _boundRows = null; }

        private void Bind(DataTable t, DataView view)
        {
            _init++;
            try
            {
                _boundTable = null; _boundRows = null;
                // The rows are read once, when the source is set. Rows later added, removed or
                // changed in the table or view do not show until DataSource is set again, unlike
                // Spread, which follows the source's list-change notifications.
                var rows = view != null ? view.Cast<DataRowView>().Select(v => v.Row).ToList() : t.Rows.Cast<DataRow>().Where(r => r.RowState != DataRowState.Deleted).ToList();
                // Columns with a DataField keep their place; otherwise the table's columns are laid out in order.
                var map = new Dictionary<int, DataColumn>();
                for (int c = 0; c < ColumnCount; c++)
                {
                    var f = DataArea.ColAxis[c].DataField;
                    if (!string.IsNullOrEmpty(f) && t.Columns.Contains(f)) map[c] = t.Columns[f];
                }
                if (map.Count == 0)
                {
                    ColumnCount = t.Columns.Count;
                    for (int c = 0; c < t.Columns.Count; c++)
                    {
                        map[c] = t.Columns[c];
                        DataArea.ColAxis[c].DataField = t.Columns[c].ColumnName;
                        if (DataAutoHeadings) Columns[c].Label = t.Columns[c].ColumnName;
                        if (DataAutoCellTypes) DataArea.ColAxis[c].CellType = AutoType(t.Columns[c].DataType);
                    }
                }
                RowCount = rows.Count;
                foreach (var kv in DataArea.Store.All.ToList())
                    if (map.ContainsKey(kv.Key.Item2)) { kv.Value.Value = null; kv.Value.Formula = null; }
                for (int r = 0; r < rows.Count; r++)
                    foreach (var kv in map)
                    {
                        var v = rows[r][kv.Value];
                        if (v is DBNull) continue;
                        if (v is bool || v is DateTime || v is string || v is double) DataArea.Store.Get(r, kv.Key).Value = v;
                        else if (v is IConvertible && IsNumber(v)) DataArea.Store.Get(r, kv.Key).Value = Convert.ToDouble(v);
                        else DataArea.Store.Get(r, kv.Key).Value = v;
                    }
                if (DataAutoSizeColumns) foreach (var c in map.Keys) DataArea.ColAxis[c].Size = Math.Max(40, Painter.PreferredWidth(DataArea, c));
                _boundTable = t; _boundRows = rows; _boundMap = map;
            }
            finally { _init--; }
            Repaint();
        }

        private Dictionary<int, DataColumn> _boundMap;

        private static bool IsNumber(object v) => v is byte || v is short || v is int || v is long || v is float || v is decimal || v is sbyte || v is ushort || v is uint || v is ulong;

        private static BaseCellType AutoType(Type t)
        {
            if (t == typeof(bool)) return new CheckBoxCellType();
            if (t == typeof(DateTime)) return new DateTimeCellType();
            if (t == typeof(int) || t == typeof(long) || t == typeof(short) || t == typeof(byte)) return new NumberCellType { DecimalPlaces = 0 };
            if (t == typeof(double) || t == typeof(decimal) || t == typeof(float)) return new NumberCellType();
            return null;
        }

        private void WriteBack(int r, int c, object value)
        {
            if (_boundRows == null || _boundMap == null || r >= _boundRows.Count || _boundRows[r] == null) return;
            if (!_boundMap.TryGetValue(c, out var col)) return;
            try { _boundRows[r][col] = value == null ? DBNull.Value : Convert.ChangeType(value, col.DataType); }
            catch (Exception) { }
        }

        // ---- files ----
        public void SaveHtml(string fileName) => SheetFiles.SaveHtml(this, -1, -1, RowCount, ColumnCount, true, false, fileName);
        public void SaveHtmlRange(int row, int column, int rowCount, int columnCount, bool columnHeaders, bool rowHeaders, string fileName)
            => SheetFiles.SaveHtml(this, row, column, rowCount, columnCount, columnHeaders, rowHeaders, fileName);
        public void LoadTextFile(string fileName, bool unformatted, IncludeHeaders includeHeaders, string rowDelimiter, string columnDelimiter, string cellDelimiter)
            => SheetFiles.LoadText(this, fileName, unformatted, includeHeaders, rowDelimiter, columnDelimiter, cellDelimiter);
    }

    /// <summary>A block of cells; -1 in Row or Column means whole columns or whole rows.</summary>
    public class CellRange
    {
        public int Row { get; }
        public int Column { get; }
        public int RowCount { get; }
        public int ColumnCount { get; }
        public CellRange(int row, int column, int rowCount, int columnCount) { Row = row; Column = column; RowCount = rowCount; ColumnCount = columnCount; }
        internal bool Contains(int r, int c) =>
            (Row < 0 || (r >= Row && r < Row + Math.Max(1, RowCount))) && (Column < 0 || (c >= Column && c < Column + Math.Max(1, ColumnCount)));
    }

    public class AlternatingRow
    {
        public Color BackColor { get; set; } = Color.Empty;
        /// <summary>
        /// Painter uses only the back colour of alternating rows, so this fore colour has no effect
        /// on drawing in this stub. Spread applies both colours.
        /// </summary>
        public Color ForeColor { get; set; } = Color.Empty;
    }

    /// <summary>Colours that alternate over the rows of a sheet.</summary>
    public class AlternatingRows
    {
        private readonly List<AlternatingRow> _items = new List<AlternatingRow> { new AlternatingRow(), new AlternatingRow() };
        public AlternatingRow this[int index] { get { while (_items.Count <= index) _items.Add(new AlternatingRow()); return _items[index]; } }
        public AlternatingRow Get(int index) => this[index];
        public int Count => _items.Count;
        internal Color BackFor(int row) => _items[row % _items.Count].BackColor;
    }

    /// <summary>The auto-filter of a sheet: rows are hidden where a column's filter does not match.</summary>
    public class RowFilter
    {
        private readonly SheetView _s;
        internal RowFilter(SheetView s) { _s = s; }

        /// <summary>The rows that pass every column filter, or Nothing when no column is filtered.</summary>
        public int[] GetIntersectedFilteredInRows()
        {
            bool any = false;
            for (int c = 0; c < _s.ColumnCount; c++) if (!string.IsNullOrEmpty(_s.DataArea.ColAxis[c].Filter)) any = true;
            if (!any) return null;
            var l = new List<int>();
            for (int r = 0; r < _s.RowCount; r++) if (!_s.DataArea.RowAxis[r].FilteredOut) l.Add(r);
            return l.ToArray();
        }

        internal const string All = "(All)", Blanks = "(Blanks)", NonBlanks = "(NonBlanks)";

        internal void Apply(int column, string filter)
        {
            _s.DataArea.ColAxis[column].Filter = filter == All ? null : filter;
            for (int r = 0; r < _s.RowCount; r++)
            {
                bool pass = true;
                for (int c = 0; c < _s.ColumnCount && pass; c++)
                {
                    var f = _s.DataArea.ColAxis[c].Filter;
                    if (string.IsNullOrEmpty(f)) continue;
                    var t = _s.DataArea.TextAt(r, c);
                    pass = f == Blanks ? t.Length == 0 : f == NonBlanks ? t.Length > 0 : string.Equals(t, f, StringComparison.OrdinalIgnoreCase);
                }
                _s.DataArea.RowAxis[r].FilteredOut = !pass;
            }
            _s.Repaint();
        }
    }
}
