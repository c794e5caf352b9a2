// Replacement for the FarPoint Spread grid: cells, rows, columns and headers as the program reaches them
// (Cells(r, c), Cells.Get(r, c), Columns(i), Rows.Get(i), ColumnHeader.Cells...), written from its calls.
using System;
using System.Drawing;
using FarPoint.Win;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    internal enum AreaKind { Data, ColumnHeader, RowHeader }

    /// <summary>A block of cells of a sheet: the data area or one of the headers.</summary>
    internal sealed class Area
    {
        public readonly SheetView Sheet;
        public readonly AreaKind Kind;
        public readonly CellStore Store;
        public readonly Axis RowAxis, ColAxis;
        public readonly StyleInfo Style;

        public Area(SheetView sheet, AreaKind kind, CellStore store, Axis rows, Axis cols, StyleInfo style)
        {
            Sheet = sheet; Kind = kind; Store = store; RowAxis = rows; ColAxis = cols; Style = style;
        }

        public int RowCount => RowAxis.Count;
        public int ColumnCount => ColAxis.Count;

        private T Pick<T>(int r, int c, Func<Look, T> f) where T : class
        {
            var d = Store.Find(r, c);
            T v = d == null ? null : f(d);
            if (v != null) return v;
            if (Kind == AreaKind.Data)
            {
                v = f(RowAxis[r]); if (v != null) return v;
                v = f(ColAxis[c]); if (v != null) return v;
                v = f(RowAxis.Default); if (v != null) return v;
                v = f(ColAxis.Default); if (v != null) return v;
            }
            else if (Kind == AreaKind.ColumnHeader)
            {
                v = f(RowAxis[r]); if (v != null) return v;
            }
            else
            {
                v = f(ColAxis[c]); if (v != null) return v;
            }
            return f(Style.L);
        }

        private T? PickV<T>(int r, int c, Func<Look, T?> f) where T : struct
        {
            var d = Store.Find(r, c);
            T? v = d == null ? null : f(d);
            if (v.HasValue) return v;
            if (Kind == AreaKind.Data)
            {
                v = f(RowAxis[r]); if (v.HasValue) return v;
                v = f(ColAxis[c]); if (v.HasValue) return v;
                v = f(RowAxis.Default); if (v.HasValue) return v;
                v = f(ColAxis.Default); if (v.HasValue) return v;
            }
            else if (Kind == AreaKind.ColumnHeader)
            {
                v = f(RowAxis[r]); if (v.HasValue) return v;
            }
            else
            {
                v = f(ColAxis[c]); if (v.HasValue) return v;
            }
            return f(Style.L);
        }

        public BaseCellType CellTypeAt(int r, int c) => Pick(r, c, l => l.CellType);
        public Font FontAt(int r, int c) => Pick(r, c, l => l.Font);
        public Border BorderAt(int r, int c) => Pick(r, c, l => l.Border);
        public Color? BackColorAt(int r, int c) => PickV(r, c, l => l.BackColor);
        public Color? ForeColorAt(int r, int c) => PickV(r, c, l => l.ForeColor);
        public CellHorizontalAlignment HAlignAt(int r, int c) => PickV(r, c, l => l.HAlign) ?? CellHorizontalAlignment.General;
        public CellVerticalAlignment VAlignAt(int r, int c) => PickV(r, c, l => l.VAlign) ?? CellVerticalAlignment.General;
        public bool LockedAt(int r, int c) => PickV(r, c, l => l.Locked) ?? false;
        public bool TabStopAt(int r, int c) => PickV(r, c, l => l.TabStop) ?? true;

        public object ValueAt(int r, int c)
        {
            var d = Store.Find(r, c);
            if (d == null) return null;
            if (d.Formula != null && Kind == AreaKind.Data) return Formulas.Evaluate(Sheet, r, c, d.Formula) ?? d.Value;
            return d.Value;
        }

        public string TextAt(int r, int c)
        {
            var v = ValueAt(r, c);
            var ct = CellTypeAt(r, c);
            if (ct != null) return ct.Format(v);
            if (v == null || v is DBNull) return "";
            var typed = Store.Find(r, c)?.Typed; // a number shows as it was typed while it is still that number
            if (v is double dd) return typed != null && double.TryParse(typed, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.CurrentCulture, out var t) && t == dd ? typed : dd.ToString(System.Globalization.CultureInfo.CurrentCulture);
            return Convert.ToString(v, System.Globalization.CultureInfo.CurrentCulture);
        }

        public void SetValue(int r, int c, object value, bool fromText)
        {
            var ct = CellTypeAt(r, c);
            object v = value;
            string typed = null;
            if (fromText)
            {
                var s = value == null ? "" : Convert.ToString(value, System.Globalization.CultureInfo.CurrentCulture);
                v = ct != null ? ct.Parse(s) : s.Length == 0 ? null : double.TryParse(s, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.CurrentCulture, out var n) ? n : (object)s;
                if (ct == null && v is double) typed = s;
            }
            else if (ct is NumberCellType && v is string s2 && s2.Length > 0)
            {
                var p = ct.Parse(s2); if (p != null) v = p;
            }
            else if (ct is CheckBoxCellType && v != null && !(v is bool) && !(v is DBNull))
            {
                v = CheckBoxCellType.IsChecked(v);
            }
            else if (v is DBNull) v = null;
            var d = Store.Find(r, c);
            var old = d?.Value;
            if (d == null) { if (v == null) return; d = Store.Get(r, c); }
            d.Value = v; d.Typed = typed;
            if (!Equals(old, v)) Sheet.OnCellDataChanged(this, r, c, v);
            else Sheet.Repaint();
        }
    }

    /// <summary>One cell, or a block of cells whose settings are set together.</summary>
    public class Cell
    {
        internal readonly Area A;
        internal readonly int R, C, R2, C2;

        internal Cell(Area a, int r, int c, int r2, int c2)
        {
            if (r < 0 || c < 0) throw new ArgumentOutOfRangeException(r < 0 ? "row" : "column");
            A = a; R = r; C = c; R2 = Math.Max(r, r2); C2 = Math.Max(c, c2);
        }

        private void Each(Action<CellData> f)
        {
            for (int r = R; r <= R2; r++)
                for (int c = C; c <= C2; c++) f(A.Store.Get(r, c));
            A.Sheet.Repaint();
        }

        private CellData D => A.Store.Find(R, C);

        public string Text
        {
            get => A.TextAt(R, C);
            set { for (int r = R; r <= R2; r++) for (int c = C; c <= C2; c++) A.SetValue(r, c, value, true); }
        }

        public object Value
        {
            get => A.ValueAt(R, C);
            set { for (int r = R; r <= R2; r++) for (int c = C; c <= C2; c++) A.SetValue(r, c, value, false); }
        }

        public string Formula
        {
            get => D?.Formula ?? "";
            set { Each(d => d.Formula = string.IsNullOrEmpty(value) ? null : value); A.Sheet.OnCellDataChanged(A, R, C, null); }
        }

        public object Tag { get => D?.Tag; set => Each(d => d.Tag = value); }
        public string Note { get => D?.Note ?? ""; set => Each(d => d.Note = value); }
        public Color NoteIndicatorColor { get => D?.NoteIndicatorColor ?? Color.Red; set => Each(d => d.NoteIndicatorColor = value); }
        public string ParseFormatString { get => D?.ParseFormatString ?? ""; set => Each(d => d.ParseFormatString = value); }
        public bool Locked { get => A.LockedAt(R, C); set => Each(d => d.Locked = value); }
        public bool TabStop { get => A.TabStopAt(R, C); set => Each(d => d.TabStop = value); }
        public BaseCellType CellType { get => A.CellTypeAt(R, C); set => Each(d => d.CellType = value); }
        public Font Font { get => A.FontAt(R, C) ?? A.Sheet.SpreadFont; set => Each(d => d.Font = value); }
        public Color BackColor { get => A.BackColorAt(R, C) ?? Color.Empty; set => Each(d => d.BackColor = value); }
        public Color ForeColor { get => A.ForeColorAt(R, C) ?? Color.Empty; set => Each(d => d.ForeColor = value); }
        public Border Border { get => A.BorderAt(R, C); set => Each(d => d.Border = value); }
        public VisualStyles VisualStyles { get => D?.VisualStyles ?? VisualStyles.Auto; set => Each(d => d.VisualStyles = value); }
        public CellHorizontalAlignment HorizontalAlignment { get => A.HAlignAt(R, C); set => Each(d => d.HAlign = value); }
        public CellVerticalAlignment VerticalAlignment { get => A.VAlignAt(R, C); set => Each(d => d.VAlign = value); }
        public int RowSpan { get => D?.RowSpan ?? 1; set { A.Store.Get(R, C).RowSpan = Math.Max(1, value); A.Sheet.Repaint(); } }
        public int ColumnSpan { get => D?.ColumnSpan ?? 1; set { A.Store.Get(R, C).ColumnSpan = Math.Max(1, value); A.Sheet.Repaint(); } }

        public void ResetText() { Text = ""; }
        public void ResetCellType() => Each(d => d.CellType = null);
    }

    /// <summary>The cells of an area, reached as Cells(r, c), Cells.Item(r, c) or Cells.Get(r, c).</summary>
    public class Cells
    {
        internal readonly Area A;
        internal Cells(Area a) { A = a; }
        public Cell this[int row, int column] => new Cell(A, row, column, row, column);
        public Cell this[int row, int column, int row2, int column2] => new Cell(A, row, column, row2, column2);
        public Cell Get(int row, int column) => this[row, column];
    }

    /// <summary>A column (or a run of columns) of an area.</summary>
    public class Column
    {
        internal readonly Area A;
        internal readonly int I, I2;
        internal Column(Area a, int i, int i2) { A = a; I = i; I2 = Math.Max(i, i2); }

        private AxisInfo Info => A.ColAxis[I];
        private void Each(Action<AxisInfo> f)
        {
            if (I < 0) f(A.ColAxis.Default);
            else for (int i = I; i <= I2; i++) { if (i < A.ColAxis.Count) f(A.ColAxis[i]); }
            A.Sheet.Repaint();
        }

        public float Width { get => I < 0 ? A.ColAxis.Default.Size : (Info.Size >= 0 ? Info.Size : A.ColAxis.Default.Size); set => Each(x => x.Size = value); }
        public bool Visible { get => Info.Visible; set => Each(x => x.Visible = value); }
        public bool Locked { get => Info.Locked ?? A.Style.L.Locked ?? false; set => Each(x => x.Locked = value); }
        public object Tag { get => Info.Tag; set => Each(x => x.Tag = value); }
        public string DataField { get => Info.DataField ?? ""; set => Each(x => x.DataField = value); }
        public bool Resizable { get => Info.Resizable; set => Each(x => x.Resizable = value); }
        public bool AllowAutoFilter { get => Info.AllowAutoFilter; set => Each(x => x.AllowAutoFilter = value); }
        public bool AllowAutoSort { get => Info.AllowAutoSort; set => Each(x => x.AllowAutoSort = value); }
        public MergePolicy MergePolicy { get => Info.MergePolicy; set => Each(x => x.MergePolicy = value); }
        public BaseCellType CellType { get => Info.CellType; set => Each(x => x.CellType = value); }
        public Font Font { get => Info.Font ?? A.Sheet.SpreadFont; set => Each(x => x.Font = value); }
        public Color BackColor { get => Info.BackColor ?? Color.Empty; set => Each(x => x.BackColor = value); }
        public Color ForeColor { get => Info.ForeColor ?? Color.Empty; set => Each(x => x.ForeColor = value); }
        public Border Border { get => Info.Border; set => Each(x => x.Border = value); }
        public VisualStyles VisualStyles { get => Info.VisualStyles ?? VisualStyles.Auto; set => Each(x => x.VisualStyles = value); }
        public CellHorizontalAlignment HorizontalAlignment { get => Info.HAlign ?? CellHorizontalAlignment.General; set => Each(x => x.HAlign = value); }
        public CellVerticalAlignment VerticalAlignment { get => Info.VAlign ?? CellVerticalAlignment.General; set => Each(x => x.VAlign = value); }

        /// <summary>The column header text of this column (its label row).</summary>
        public string Label
        {
            get
            {
                if (A.Kind != AreaKind.Data || I < 0) return Info.Label ?? "";
                var h = A.Sheet.ColumnHeaderArea; int lr = A.Sheet.ColumnHeader.LabelRow;
                return lr >= 0 ? h.TextAt(lr, I) : "";
            }
            set
            {
                if (A.Kind != AreaKind.Data || I < 0) { Each(x => x.Label = value); return; }
                var h = A.Sheet.ColumnHeaderArea; int lr = A.Sheet.ColumnHeader.LabelRow;
                if (lr < 0) return;
                for (int i = I; i <= I2; i++) h.SetValue(lr, i, value, false);
            }
        }

        public void ResetCellType() => Each(x => x.CellType = null);

        public float GetPreferredWidth() => Painter.PreferredWidth(A, I < 0 ? 0 : I);
    }

    public class Columns
    {
        internal readonly Area A;
        internal Columns(Area a) { A = a; }
        public Column this[int index] => new Column(A, index, index);
        public Column this[int index, int index2] => new Column(A, index, index2);
        public Column Get(int index) => this[index];
        public Column Get(int index, int index2) => this[index, index2];
        public Column Default => new Column(A, -1, -1);
        public int Count { get => A.ColAxis.Count; set { A.ColAxis.Count = value; A.Sheet.Repaint(); } }
        public void Add(int index, int count) { A.ColAxis.Insert(index, count); A.Sheet.Repaint(); }
    }

    /// <summary>A row (or a run of rows) of an area.</summary>
    public class Row
    {
        internal readonly Area A;
        internal readonly int I, I2;
        internal Row(Area a, int i, int i2) { A = a; I = i; I2 = Math.Max(i, i2); }

        private AxisInfo Info => A.RowAxis[I];
        private void Each(Action<AxisInfo> f)
        {
            if (I < 0) f(A.RowAxis.Default);
            else for (int i = I; i <= I2; i++) { if (i < A.RowAxis.Count) f(A.RowAxis[i]); }
            A.Sheet.Repaint();
        }

        public int Index => I;
        public float Height { get => I < 0 ? A.RowAxis.Default.Size : (Info.Size >= 0 ? Info.Size : A.RowAxis.Default.Size); set => Each(x => x.Size = value); }
        public bool Visible { get => Info.Visible; set => Each(x => x.Visible = value); }
        public bool Locked { get => Info.Locked ?? false; set => Each(x => x.Locked = value); }
        public object Tag { get => Info.Tag; set => Each(x => x.Tag = value); }
        public bool PageBreak { get => Info.PageBreak; set => Each(x => x.PageBreak = value); }
        public MergePolicy MergePolicy { get => Info.MergePolicy; set => Each(x => x.MergePolicy = value); }
        public VisualStyles VisualStyles { get => Info.VisualStyles ?? VisualStyles.Auto; set => Each(x => x.VisualStyles = value); }
        public Font Font { get => Info.Font ?? A.Sheet.SpreadFont; set => Each(x => x.Font = value); }
        public Color BackColor { get => Info.BackColor ?? Color.Empty; set => Each(x => x.BackColor = value); }
        public Color ForeColor { get => Info.ForeColor ?? Color.Empty; set => Each(x => x.ForeColor = value); }
        public Border Border { get => Info.Border; set => Each(x => x.Border = value); }
        public CellHorizontalAlignment HorizontalAlignment { get => Info.HAlign ?? CellHorizontalAlignment.General; set => Each(x => x.HAlign = value); }
        public CellVerticalAlignment VerticalAlignment { get => Info.VAlign ?? CellVerticalAlignment.General; set => Each(x => x.VAlign = value); }

        /// <summary>The row header text of this row.</summary>
        public string Label
        {
            get
            {
                if (A.Kind != AreaKind.Data || I < 0) return Info.Label ?? "";
                var h = A.Sheet.RowHeaderArea; int lc = A.Sheet.RowHeader.LabelColumn;
                return lc >= 0 ? h.TextAt(I, lc) : "";
            }
            set
            {
                if (A.Kind != AreaKind.Data || I < 0) { Each(x => x.Label = value); return; }
                var h = A.Sheet.RowHeaderArea; int lc = A.Sheet.RowHeader.LabelColumn;
                if (lc < 0) return;
                for (int i = I; i <= I2; i++) h.SetValue(i, lc, value, false);
            }
        }

        public float GetPreferredHeight() => Painter.PreferredHeight(A, I < 0 ? 0 : I);
    }

    public class Rows
    {
        internal readonly Area A;
        internal Rows(Area a) { A = a; }
        public Row this[int index] => new Row(A, index, index);
        public Row this[int index, int index2] => new Row(A, index, index2);
        public Row Get(int index) => this[index];
        public Row Get(int index, int index2) => this[index, index2];
        public Row Default => new Row(A, -1, -1);
        public int Count { get => A.RowAxis.Count; set { A.RowAxis.Count = value; A.Sheet.Repaint(); } }
        public void Add(int index, int count) { A.RowAxis.Insert(index, count); A.Sheet.Repaint(); }
        public void Remove(int index, int count) { A.RowAxis.Remove(index, count); A.Sheet.Repaint(); }
    }

    /// <summary>A style the program sets on the sheet, its headers and its corner.</summary>
    public class StyleInfo
    {
        internal readonly Look L = new Look();
        internal Action Changed;
        private void Touch() => Changed?.Invoke();
        /// <summary>Name of the style this one is based on (kept as given).</summary>
        public string Parent { get; set; } = "";
        public Color BackColor { get => L.BackColor ?? Color.Empty; set { L.BackColor = value; Touch(); } }
        public Color ForeColor { get => L.ForeColor ?? Color.Empty; set { L.ForeColor = value; Touch(); } }
        public Font Font { get => L.Font; set { L.Font = value; Touch(); } }
        public Border Border { get => L.Border; set { L.Border = value; Touch(); } }
        public VisualStyles VisualStyles { get => L.VisualStyles ?? VisualStyles.Auto; set { L.VisualStyles = value; Touch(); } }
        public BaseCellType CellType { get => L.CellType; set { L.CellType = value; Touch(); } }
        public CellHorizontalAlignment HorizontalAlignment { get => L.HAlign ?? CellHorizontalAlignment.General; set { L.HAlign = value; Touch(); } }
        public CellVerticalAlignment VerticalAlignment { get => L.VAlign ?? CellVerticalAlignment.General; set { L.VAlign = value; Touch(); } }
    }

    /// <summary>The column header of a sheet: its own rows and cells over the sheet's columns.</summary>
    public class SheetColumnHeader
    {
        private readonly SheetView _s;
        internal SheetColumnHeader(SheetView s) { _s = s; }
        public Cells Cells => new Cells(_s.ColumnHeaderArea);
        public Rows Rows => new Rows(_s.ColumnHeaderArea);
        public Columns Columns => new Columns(_s.ColumnHeaderArea);
        public StyleInfo DefaultStyle => _s.ColumnHeaderArea.Style;
        public int RowCount { get => _s.ColumnHeaderArea.RowAxis.Count; set { _s.ColumnHeaderArea.RowAxis.Count = value; _s.Repaint(); } }
        public bool Visible { get; set; } = true;
        public HeaderAutoText AutoText { get; set; } = HeaderAutoText.Letters;
        public int AutoTextIndex { get; set; } = -1;
        public GridLine HorizontalGridLine { get; set; } = new GridLine(GridLineType.Flat, SystemColors.ControlDark);
        public GridLine VerticalGridLine { get; set; } = new GridLine(GridLineType.Flat, SystemColors.ControlDark);
        internal int LabelRow => AutoTextIndex >= 0 && AutoTextIndex < RowCount ? AutoTextIndex : RowCount - 1;
    }

    /// <summary>The row header of a sheet: its own columns and cells over the sheet's rows.</summary>
    public class SheetRowHeader
    {
        private readonly SheetView _s;
        internal SheetRowHeader(SheetView s) { _s = s; }
        public Cells Cells => new Cells(_s.RowHeaderArea);
        public Rows Rows => new Rows(_s.RowHeaderArea);
        public Columns Columns => new Columns(_s.RowHeaderArea);
        public StyleInfo DefaultStyle => _s.RowHeaderArea.Style;
        public int ColumnCount { get => _s.RowHeaderArea.ColAxis.Count; set { _s.RowHeaderArea.ColAxis.Count = value; _s.Repaint(); } }
        public bool Visible { get; set; } = true;
        public HeaderAutoText AutoText { get; set; } = HeaderAutoText.Numbers;
        public int AutoTextIndex { get; set; } = -1;
        public GridLine HorizontalGridLine { get; set; } = new GridLine(GridLineType.Flat, SystemColors.ControlDark);
        public GridLine VerticalGridLine { get; set; } = new GridLine(GridLineType.Flat, SystemColors.ControlDark);
        internal int LabelColumn => AutoTextIndex >= 0 && AutoTextIndex < ColumnCount ? AutoTextIndex : ColumnCount - 1;
    }
}
