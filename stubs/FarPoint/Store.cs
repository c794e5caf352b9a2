// Replacement for the FarPoint Spread grid: the cell and row/column stores behind a sheet,
// written from the calls 005_BrivoTra makes (cells by row and column, rows and columns that shift).
using System;
using System.Collections.Generic;
using System.Drawing;
using FarPoint.Win;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win.Spread
{
    /// <summary>Appearance settings that a cell, row, column or style may carry; unset ones fall through.</summary>
    internal class Look
    {
        public Color? BackColor, ForeColor;
        public Font Font;
        public CellHorizontalAlignment? HAlign;
        public CellVerticalAlignment? VAlign;
        public bool? Locked;
        public BaseCellType CellType;
        public Border Border;
        public bool? TabStop;
        public VisualStyles? VisualStyles;

        public void CopyLookFrom(Look o)
        {
            BackColor = o.BackColor; ForeColor = o.ForeColor; Font = o.Font; HAlign = o.HAlign; VAlign = o.VAlign;
            Locked = o.Locked; CellType = o.CellType; Border = o.Border; TabStop = o.TabStop; VisualStyles = o.VisualStyles;
        }

        public void ClearLook() => CopyLookFrom(new Look());
    }

    internal sealed class CellData : Look
    {
        public object Value;
        public string Formula;
        public object Tag;
        public string Note;
        public Color NoteIndicatorColor = Color.Red;
        public string ParseFormatString;
        public string Typed;
        public int RowSpan = 1, ColumnSpan = 1;

        public bool HasData => Formula != null || !(Value == null || Value is DBNull || (Value is string s && s.Length == 0));

        public CellData Clone() => (CellData)MemberwiseClone();
    }

    /// <summary>Sparse cells keyed by (row, column), with inserts and removals that shift them.</summary>
    internal sealed class CellStore
    {
        private Dictionary<(int, int), CellData> _map = new Dictionary<(int, int), CellData>();

        public CellData Find(int r, int c) => _map.TryGetValue((r, c), out var d) ? d : null;

        public CellData Get(int r, int c)
        {
            if (!_map.TryGetValue((r, c), out var d)) { d = new CellData(); _map[(r, c)] = d; }
            return d;
        }

        public void Put(int r, int c, CellData d)
        {
            if (d == null) _map.Remove((r, c)); else _map[(r, c)] = d;
        }

        public IEnumerable<KeyValuePair<(int, int), CellData>> All => _map;

        public void Clear() => _map.Clear();

        private void Remap(Func<int, int, (int, int)?> f)
        {
            var m = new Dictionary<(int, int), CellData>(_map.Count);
            foreach (var kv in _map)
            {
                var k = f(kv.Key.Item1, kv.Key.Item2);
                if (k.HasValue) m[k.Value] = kv.Value;
            }
            _map = m;
        }

        public void InsertRows(int at, int n) => Remap((r, c) => (r >= at ? r + n : r, c));
        public void RemoveRows(int at, int n) => Remap((r, c) => r >= at && r < at + n ? ((int, int)?)null : (r >= at + n ? r - n : r, c));
        public void InsertCols(int at, int n) => Remap((r, c) => (r, c >= at ? c + n : c));
        public void RemoveCols(int at, int n) => Remap((r, c) => c >= at && c < at + n ? ((int, int)?)null : (r, c >= at + n ? c - n : c));
    }

    /// <summary>Settings of one row or column.</summary>
    internal sealed class AxisInfo : Look
    {
        public float Size = -1;
        public bool Visible = true;
        public bool FilteredOut;
        public string Label;
        public object Tag;
        public string DataField;
        public bool Resizable = true;
        public bool AllowAutoFilter, AllowAutoSort;
        public MergePolicy MergePolicy;
        public bool PageBreak;
        public string Filter;

        public AxisInfo Clone() => (AxisInfo)MemberwiseClone();
    }

    /// <summary>The rows or the columns of an area: a count, per-item settings and the defaults.</summary>
    internal sealed class Axis
    {
        private readonly List<AxisInfo> _items = new List<AxisInfo>();
        public readonly AxisInfo Default;
        public event Action<int, int> Inserted, Removed;

        public Axis(float defaultSize) { Default = new AxisInfo { Size = defaultSize }; }

        public int Count
        {
            get => _items.Count;
            set
            {
                value = Math.Max(0, value);
                if (value > _items.Count) Insert(_items.Count, value - _items.Count);
                else if (value < _items.Count) Remove(value, _items.Count - value);
            }
        }

        public AxisInfo this[int i]
        {
            get
            {
                if (i < 0) return Default;
                if (i >= _items.Count) return new AxisInfo();
                return _items[i] ?? (_items[i] = new AxisInfo());
            }
        }

        public float SizeOf(int i)
        {
            var a = this[i];
            if (!a.Visible || a.FilteredOut) return 0;
            return a.Size >= 0 ? a.Size : Default.Size;
        }

        public void Insert(int at, int n)
        {
            if (n <= 0) return;
            at = Math.Max(0, Math.Min(at, _items.Count));
            for (int i = 0; i < n; i++) _items.Insert(at, null);
            Inserted?.Invoke(at, n);
        }

        public void Remove(int at, int n)
        {
            if (at < 0 || at >= _items.Count || n <= 0) return;
            n = Math.Min(n, _items.Count - at);
            _items.RemoveRange(at, n);
            Removed?.Invoke(at, n);
        }

        public void Reset() { _items.Clear(); }

        public void Swap(int a, int b)
        {
            if (a < 0 || b < 0 || a >= _items.Count || b >= _items.Count) return;
            var t = _items[a]; _items[a] = _items[b]; _items[b] = t;
        }
    }
}
