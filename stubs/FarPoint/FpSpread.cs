// Replacement for the FarPoint Spread grid: the FpSpread control, written from the calls 005_BrivoTra makes.
// A plain owner-drawn grid: headers, scrolling, frozen columns, spans, colours and fonts as set, an editor
// (text box, combo box, check box, button) for unlocked cells, and the events the program handles.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win.Spread
{
    public class FpSpread : Control, ISupportInitialize
    {
        private readonly VScrollBar _v = new VScrollBar();
        private readonly HScrollBar _h = new HScrollBar();
        private readonly ToolTip _tip = new ToolTip();
        private int _activeSheet;
        private int _topRow, _leftCol;
        private Control _editor;
        private int _editRow = -1, _editCol = -1;
        private object _editOld;
        private bool _editChanged;
        private (int r, int c) _tipCell = (-1, -1);
        private int _anchorRow = -1;

        public event EventHandler<EditorNotifyEventArgs> EditChange, ButtonClicked, ComboCloseUp, ComboSelChange;
        public event EventHandler<ChangeEventArgs> Change;
        public event EventHandler<CellClickEventArgs> CellClick;
        public event EventHandler<AdvanceEventArgs> Advance;
        public event EventHandler<TextTipFetchEventArgs> TextTipFetch;
        public event EventHandler<AutoFilteredColumnEventArgs> AutoFilteredColumn;
        public event EventHandler<SelectionChangedEventArgs> SelectionChanged;
        public event EventHandler<SubEditorOpeningEventArgs> SubEditorOpening;
        public event EventHandler<SubEditorClosedEventArgs> SubEditorClosed;

        public FpSpread()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.ResizeRedraw | ControlStyles.Selectable | ControlStyles.SupportsTransparentBackColor, true);
            Sheets = new SheetViewCollection(this);
            BackColor = SystemColors.Control;
            _v.Dock = DockStyle.Right; _h.Dock = DockStyle.Bottom;
            _v.Scroll += (s, e) => { _topRow = _v.Value; Invalidate(); };
            _h.Scroll += (s, e) => { _leftCol = Math.Max(Frozen, _h.Value); Invalidate(); };
            Controls.Add(_v); Controls.Add(_h);
            _tip.ShowAlways = true;
        }

        public void BeginInit() { }
        public void EndInit() { UpdateScrollBars(); Invalidate(); }

        // ---- properties the program sets ----
        public SheetViewCollection Sheets { get; }
        public string About { get; set; } = "";
        public TipAppearance TextTipAppearance { get; set; } = new TipAppearance();
        public TextTipPolicy TextTipPolicy { get; set; }
        /// <summary>
        /// The delay is stored but never handed to the tooltip, which keeps its default timing;
        /// FarPoint waits this long before showing a text tip.
        /// </summary>
        public int TextTipDelay { get; set; } = 500;
        public ScrollBarPolicy HorizontalScrollBarPolicy { get; set; }
        public ScrollBarPolicy VerticalScrollBarPolicy { get; set; }
        /// <summary>
        /// EditModeReplace, ButtonDrawMode, VisualStyles and MoveActiveOnFocus are only stored and
        /// never read here, whereas FarPoint changes editing, button drawing, look and focus
        /// behaviour by them.
        /// </summary>
        public bool EditModeReplace { get; set; }
        public ButtonDrawModes ButtonDrawMode { get; set; }
        public VisualStyles VisualStyles { get; set; }
        public bool MoveActiveOnFocus { get; set; } = true;

        private BorderStyle _border = BorderStyle.Fixed3D;
        public BorderStyle BorderStyle { get => _border; set { _border = value; Invalidate(); } }

        public int ActiveSheetIndex
        {
            get => _activeSheet;
            set { EndEdit(true); _activeSheet = Math.Max(0, value); _topRow = 0; _leftCol = Frozen; UpdateScrollBars(); Invalidate(); }
        }

        public SheetView ActiveSheet
        {
            get
            {
                if (Sheets.Count == 0) Sheets.Add(new SheetView());
                return Sheets[Math.Min(_activeSheet, Sheets.Count - 1)];
            }
        }

        /// <summary>Binds the active sheet.</summary>
        public object DataSource { get => ActiveSheet.DataSource; set { ActiveSheet.DataSource = value; UpdateScrollBars(); } }

        internal void SheetsChanged() { if (_activeSheet >= Sheets.Count) _activeSheet = 0; UpdateScrollBars(); Invalidate(); }

        private SheetView S => ActiveSheet;
        private SpreadView View => new SpreadView(this);
        private int Frozen => Math.Min(S.FrozenColumnCount, S.ColumnCount);

        public void SetViewportLeftColumn(int sheetIndex, int columnViewportIndex, int column)
        {
            // The sheet and viewport indexes are ignored, and the active sheet's single column
            // scroll position is set instead; FarPoint sets the left column of the given viewport
            // on the given sheet.
            _leftCol = Math.Max(Frozen, Math.Min(column, Math.Max(0, S.ColumnCount - 1)));
            UpdateScrollBars(); Invalidate();
        }

        /// <summary>
        /// Has an empty body here; FarPoint makes the given viewport the active one.
        /// </summary>
        public void SetActiveViewport(int sheetIndex, int rowViewportIndex, int columnViewportIndex) { }

        // ---- files ----
        /// <summary>Finds text in a block of cells; foundRow/foundColumn are -1 when nothing matches. -1 ends mean the last row/column.</summary>
        public int Search(int sheetIndex, string searchString, bool matchCase, bool wholeCell, bool startsWith, bool contains,
            int rowStart, int columnStart, int rowEnd, int columnEnd, ref int foundRow, ref int foundColumn)
        {
            var sh = Sheets.Count > sheetIndex ? Sheets[sheetIndex] : S;
            foundRow = -1; foundColumn = -1;
            if (rowEnd < 0 || rowEnd >= sh.RowCount) rowEnd = sh.RowCount - 1;
            if (columnEnd < 0 || columnEnd >= sh.ColumnCount) columnEnd = sh.ColumnCount - 1;
            if (rowEnd < rowStart) rowEnd = sh.RowCount - 1;
            if (columnEnd < columnStart) columnEnd = sh.ColumnCount - 1;
            var cmp = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            for (int r = Math.Max(0, rowStart); r <= rowEnd; r++)
                for (int c = Math.Max(0, columnStart); c <= columnEnd; c++)
                {
                    var t = sh.DataArea.TextAt(r, c);
                    // wholeCell is not read in this overload: contains wins, then startsWith, and
                    // only with both false is the trimmed whole text compared. In FarPoint's
                    // Search, wholeCell asks for a match of the entire cell.
                    bool hit = contains ? t.IndexOf(searchString ?? "", cmp) >= 0
                        : startsWith ? t.StartsWith(searchString ?? "", cmp)
                        : string.Equals(t.Trim(), (searchString ?? "").Trim(), cmp);
                    if (hit) { foundRow = r; foundColumn = c; return r; }
                }
            return -1;
        }

        /// <summary>Finds text from a starting cell to the end of the sheet, row by row (or column by column).</summary>
        public int Search(int sheetIndex, string searchString, bool matchCase, bool wholeCell, bool useWildcards, bool searchNotes, bool searchText, bool searchTags, bool byColumns,
            int rowStart, int columnStart, ref int foundRow, ref int foundColumn)
        {
            var sh = Sheets.Count > sheetIndex ? Sheets[sheetIndex] : S;
            foundRow = -1; foundColumn = -1;
            var cmp = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            bool Match(string t)
            {
                if (t == null) return false;
                if (useWildcards)
                {
                    var rx = "^" + System.Text.RegularExpressions.Regex.Escape(searchString ?? "").Replace("\\*", ".*").Replace("\\?", ".") + (wholeCell ? "$" : "");
                    return System.Text.RegularExpressions.Regex.IsMatch(t, rx, matchCase ? System.Text.RegularExpressions.RegexOptions.None : System.Text.RegularExpressions.RegexOptions.IgnoreCase);
                }
                return wholeCell ? string.Equals(t, searchString, cmp) : t.IndexOf(searchString ?? "", cmp) >= 0;
            }
            bool Hit(int r, int c)
            {
                var d = sh.DataArea.Store.Find(r, c);
                return (searchText || !(searchNotes || searchTags)) && Match(sh.DataArea.TextAt(r, c))
                    || searchNotes && Match(d?.Note) || searchTags && Match(Convert.ToString(d?.Tag));
            }
            int r0 = Math.Max(0, rowStart), c0 = Math.Max(0, columnStart);
            if (!byColumns)
            {
                for (int r = r0; r < sh.RowCount; r++)
                    for (int c = r == r0 ? c0 : 0; c < sh.ColumnCount; c++)
                        if (Hit(r, c)) { foundRow = r; foundColumn = c; return r; }
            }
            else
            {
                for (int c = c0; c < sh.ColumnCount; c++)
                    for (int r = c == c0 ? r0 : 0; r < sh.RowCount; r++)
                        if (Hit(r, c)) { foundRow = r; foundColumn = c; return r; }
            }
            return -1;
        }

        /// <summary>Finds text in the column header cells; row/column are -1 when nothing matches.</summary>
        public int SearchHeaders(int sheetIndex, string searchString, bool matchCase, ref int foundRow, ref int foundColumn)
        {
            var sh = Sheets.Count > sheetIndex ? Sheets[sheetIndex] : S;
            foundRow = -1; foundColumn = -1;
            var cmp = matchCase ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase;
            var h = sh.ColumnHeaderArea;
            for (int r = 0; r < h.RowCount; r++)
                for (int c = 0; c < h.ColumnCount; c++)
                    if (string.Equals(h.TextAt(r, c).Trim(), (searchString ?? "").Trim(), cmp)) { foundRow = r; foundColumn = c; return c; }
            return -1;
        }

        public void PrintSheet(int sheetIndex) => SheetFiles.Print(this, Sheets.Count > sheetIndex && sheetIndex >= 0 ? Sheets[sheetIndex] : S);
        public void PrintSheet(SheetView sheet) => SheetFiles.Print(this, sheet ?? S);
        /// <summary>
        /// saveFlags is ignored, and the format follows the file extension alone; in FarPoint the
        /// flags choose what is written and whether the newer Excel format is used.
        /// </summary>
        public bool SaveExcel(string fileName, FarPoint.Excel.ExcelSaveFlags saveFlags) => SheetFiles.SaveExcel(this, fileName);
        /// <summary>
        /// Writes the stub's own XML layout through SpreadSerializer and returns true whenever no
        /// exception is thrown, so a caller's false-result check never fires.
        /// </summary>
        public bool Save(string fileName, bool dataOnly) { Model.SpreadSerializer.SaveXml(this, fileName, dataOnly); return true; }

        // ---- layout ----
        private int HdrH => S.ColumnHeader.Visible ? Enumerable.Range(0, S.ColumnHeaderArea.RowCount).Sum(r => (int)S.ColumnHeaderArea.RowAxis.SizeOf(r)) : 0;
        private int HdrW => S.RowHeader.Visible ? Enumerable.Range(0, S.RowHeaderArea.ColumnCount).Sum(c => (int)S.RowHeaderArea.ColAxis.SizeOf(c)) : 0;
        private int Bw => _border == BorderStyle.None ? 0 : 1;
        private Rectangle Body
        {
            get
            {
                int w = ClientSize.Width - (_v.Visible ? _v.Width : 0), h = ClientSize.Height - (_h.Visible ? _h.Height : 0);
                return new Rectangle(Bw, Bw, Math.Max(0, w - 2 * Bw), Math.Max(0, h - 2 * Bw));
            }
        }

        private IEnumerable<int> VisibleCols()
        {
            for (int c = 0; c < Frozen; c++) yield return c;
            for (int c = Math.Max(_leftCol, Frozen); c < S.ColumnCount; c++) yield return c;
        }

        /// <summary>x of each column shown, from the left of the data area.</summary>
        private Dictionary<int, (int x, int w)> ColLayout()
        {
            var d = new Dictionary<int, (int, int)>();
            int x = Body.Left + HdrW, right = Body.Right;
            foreach (var c in VisibleCols())
            {
                if (x > right) break;
                int w = (int)S.DataArea.ColAxis.SizeOf(c);
                d[c] = (x, w); x += w;
            }
            return d;
        }

        private Dictionary<int, (int y, int h)> RowLayout()
        {
            var d = new Dictionary<int, (int, int)>();
            int y = Body.Top + HdrH, bottom = Body.Bottom;
            for (int r = Math.Min(_topRow, Math.Max(0, S.RowCount - 1)); r < S.RowCount && y <= bottom; r++)
            {
                int h = (int)S.DataArea.RowAxis.SizeOf(r);
                d[r] = (y, h); y += h;
            }
            return d;
        }

        private Rectangle CellRect(int r, int c)
        {
            var cl = ColLayout(); var rl = RowLayout();
            if (!cl.TryGetValue(c, out var cx) || !rl.TryGetValue(r, out var ry)) return Rectangle.Empty;
            var d = S.DataArea.Store.Find(r, c);
            int w = cx.w, h = ry.h;
            if (d != null)
            {
                for (int i = 1; i < d.ColumnSpan; i++) w += (int)S.DataArea.ColAxis.SizeOf(c + i);
                for (int i = 1; i < d.RowSpan; i++) h += (int)S.DataArea.RowAxis.SizeOf(r + i);
            }
            return new Rectangle(cx.x, ry.y, w, h);
        }

        private void UpdateScrollBars()
        {
            if (Sheets.Count == 0) return;
            int totalW = Enumerable.Range(0, S.ColumnCount).Sum(c => (int)S.DataArea.ColAxis.SizeOf(c)) + HdrW;
            int totalH = Enumerable.Range(0, S.RowCount).Sum(r => (int)S.DataArea.RowAxis.SizeOf(r)) + HdrH;
            bool hv = HorizontalScrollBarPolicy == ScrollBarPolicy.Always || HorizontalScrollBarPolicy == ScrollBarPolicy.AsNeeded && totalW > ClientSize.Width - 2;
            bool vv = VerticalScrollBarPolicy == ScrollBarPolicy.Always || VerticalScrollBarPolicy == ScrollBarPolicy.AsNeeded && totalH > ClientSize.Height - 2;
            _h.Visible = hv; _v.Visible = vv;
            _v.Minimum = 0; _v.LargeChange = Math.Max(1, Body.Height / 20); _v.Maximum = Math.Max(0, S.RowCount - 1) + _v.LargeChange - 1;
            _v.Value = Math.Max(0, Math.Min(_topRow, _v.Maximum));
            _h.Minimum = 0; _h.Maximum = Math.Max(0, S.ColumnCount - 1); _h.LargeChange = 1;
            _h.Value = Math.Max(0, Math.Min(_leftCol, _h.Maximum));
        }

        protected override void OnResize(EventArgs e) { base.OnResize(e); UpdateScrollBars(); }

        private void ScrollIntoView(int r, int c)
        {
            if (r < _topRow) _topRow = Math.Max(0, r);
            else
            {
                var rl = RowLayout();
                while (_topRow < r && (!rl.TryGetValue(r, out var ry) || ry.y + ry.h > Body.Bottom)) { _topRow++; rl = RowLayout(); }
            }
            if (c >= Frozen)
            {
                if (c < _leftCol) _leftCol = c;
                else
                {
                    var cl = ColLayout();
                    while (_leftCol < c && (!cl.TryGetValue(c, out var cx) || cx.x + cx.w > Body.Right)) { _leftCol++; cl = ColLayout(); }
                }
            }
            UpdateScrollBars();
        }

        internal void ActiveCellMoved(SheetView sheet)
        {
            if (sheet != S) return;
            EndEdit(true);
            ScrollIntoView(sheet.ActiveRowIndex, sheet.ActiveColumnIndex);
        }

        // ---- painting ----
        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            if (Sheets.Count == 0) { g.Clear(BackColor); return; }
            g.Clear(S.GrayAreaBackColor.IsEmpty || S.GrayAreaBackColor == Color.Transparent ? (BackColor == Color.Transparent ? SystemColors.Control : BackColor) : S.GrayAreaBackColor);
            Painter.PaintSheet(g, S, this, Body, HdrW, HdrH, ColLayout(), RowLayout(), _editor == null ? (-1, -1) : (_editRow, _editCol));
            if (_border != BorderStyle.None) ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDarkDark, ButtonBorderStyle.Solid);
        }

        // ---- hit testing ----
        private enum Hit { None, Cell, ColHeader, RowHeader, Corner }

        private Hit HitTest(Point p, out int row, out int col)
        {
            row = -1; col = -1;
            var b = Body;
            if (!b.Contains(p)) return Hit.None;
            foreach (var kv in ColLayout()) if (p.X >= kv.Value.x && p.X < kv.Value.x + kv.Value.w) { col = kv.Key; break; }
            foreach (var kv in RowLayout()) if (p.Y >= kv.Value.y && p.Y < kv.Value.y + kv.Value.h) { row = kv.Key; break; }
            bool inHdrRow = p.Y < b.Top + HdrH, inHdrCol = p.X < b.Left + HdrW;
            if (inHdrRow && inHdrCol) return Hit.Corner;
            if (inHdrRow) return col >= 0 ? Hit.ColHeader : Hit.None;
            if (inHdrCol) return row >= 0 ? Hit.RowHeader : Hit.None;
            if (row < 0 || col < 0) return Hit.None;
            // a click inside a span lands on its anchor
            foreach (var kv in S.DataArea.Store.All)
            {
                var d = kv.Value;
                if ((d.RowSpan > 1 || d.ColumnSpan > 1) && row >= kv.Key.Item1 && row < kv.Key.Item1 + d.RowSpan && col >= kv.Key.Item2 && col < kv.Key.Item2 + d.ColumnSpan)
                { row = kv.Key.Item1; col = kv.Key.Item2; break; }
            }
            return Hit.Cell;
        }

        private bool Editable(int r, int c)
        {
            if (S.OperationMode == OperationMode.ReadOnly || S.OperationMode == OperationMode.SingleSelect || S.OperationMode == OperationMode.MultiSelect || S.OperationMode == OperationMode.ExtendedSelect) return false;
            if (r < 0 || c < 0 || r >= S.RowCount || c >= S.ColumnCount) return false;
            if (S.Protect && S.DataArea.LockedAt(r, c)) return false;
            var ct = S.DataArea.CellTypeAt(r, c);
            return ct == null || !ct.ReadOnlyType;
        }

        // column resizing by dragging the right edge of a column header
        private int _sizingCol = -1;

        private int SizingEdge(Point p)
        {
            if (p.Y < Body.Top || p.Y >= Body.Top + HdrH) return -1;
            foreach (var kv in ColLayout())
                if (Math.Abs(p.X - (kv.Value.x + kv.Value.w)) <= 2 && kv.Value.w > 0 && S.DataArea.ColAxis[kv.Key].Resizable) return kv.Key;
            return -1;
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (_sizingCol < 0) return;
            if (ColLayout().TryGetValue(_sizingCol, out var cx)) S.DataArea.ColAxis[_sizingCol].Size = Math.Max(4, e.X - cx.x);
            _sizingCol = -1; Capture = false;
            UpdateScrollBars(); Invalidate();
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            if (Sheets.Count == 0) return;
            if (e.Button == MouseButtons.Left && (_sizingCol = SizingEdge(e.Location)) >= 0) { EndEdit(true); Capture = true; return; }
            var h = HitTest(e.Location, out int r, out int c);
            if (h == Hit.None || h == Hit.Corner) return;
            if (h == Hit.ColHeader)
            {
                EndEdit(true);
                CellClick?.Invoke(this, new CellClickEventArgs(-1, c));
                if (S.DataArea.ColAxis[c].AllowAutoFilter && e.Button == MouseButtons.Left) ShowFilterMenu(c, e.Location);
                return;
            }
            if (h == Hit.RowHeader)
            {
                EndEdit(true);
                S.ActiveRowIndex = r;
                Select(r, -1, ModifierKeys);
                CellClick?.Invoke(this, new CellClickEventArgs(r, -1));
                return;
            }
            if (_editor != null && (r != _editRow || c != _editCol)) EndEdit(true);
            S.ActiveRowIndex = r; S.ActiveColumnIndex = c;
            Select(r, c, ModifierKeys);
            CellClick?.Invoke(this, new CellClickEventArgs(r, c));
            if (e.Button != MouseButtons.Left) { Invalidate(); return; }
            var ct = S.DataArea.CellTypeAt(r, c);
            if (ct is CheckBoxCellType && Editable(r, c)) ToggleCheck(r, c);
            else if (ct is ButtonCellType && Editable(r, c)) ButtonClicked?.Invoke(this, new EditorNotifyEventArgs(r, c));
            else if ((ct is ComboBoxCellType || ct is MultiColumnComboBoxCellType) && Editable(r, c)) BeginEdit(r, c, null);
            Invalidate();
        }

        private void Select(int r, int c, Keys mods)
        {
            bool rowMode = S.OperationMode == OperationMode.RowMode || S.OperationMode == OperationMode.MultiSelect || S.OperationMode == OperationMode.ExtendedSelect || S.SelectionUnit == Model.SelectionUnit.Row || c < 0;
            bool multi = S.OperationMode == OperationMode.MultiSelect || S.OperationMode == OperationMode.ExtendedSelect || S.SelectionPolicy == Model.SelectionPolicy.MultiRange;
            if (multi && (mods & Keys.Control) != 0) S.ToggleRowSelection(r);
            else if (multi && (mods & Keys.Shift) != 0 && _anchorRow >= 0)
            {
                S.ClearSelection();
                S.AddSelection(Math.Min(_anchorRow, r), rowMode ? -1 : c, Math.Abs(r - _anchorRow) + 1, rowMode ? -1 : 1);
            }
            else
            {
                S.ClearSelection();
                if (rowMode || multi) S.AddSelection(r, -1, 1, -1); else S.AddSelection(r, c, 1, 1);
                _anchorRow = r;
            }
            SelectionChanged?.Invoke(this, new SelectionChangedEventArgs());
        }

        private void ToggleCheck(int r, int c)
        {
            S.DataArea.SetValue(r, c, !CheckBoxCellType.IsChecked(S.DataArea.ValueAt(r, c)), false);
            ButtonClicked?.Invoke(this, new EditorNotifyEventArgs(r, c));
            Change?.Invoke(this, new ChangeEventArgs(r, c));
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            if (IsDisposed || Sheets.Count == 0) return; // a pick in a sub-editor list closes it in the handler above
            if (HitTest(PointToClient(MousePosition), out int r, out int c) != Hit.Cell) return;
            var ct = S.DataArea.CellTypeAt(r, c);
            if (!(ct is CheckBoxCellType) && !(ct is ButtonCellType) && Editable(r, c)) BeginEdit(r, c, null);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            if (Sheets.Count == 0) return;
            _topRow = Math.Max(0, Math.Min(Math.Max(0, S.RowCount - 1), _topRow - Math.Sign(e.Delta) * 3));
            UpdateScrollBars(); Invalidate();
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (_sizingCol >= 0 || Sheets.Count == 0) return;
            Cursor = SizingEdge(e.Location) >= 0 ? Cursors.VSplit : Cursors.Default;
            if (HitTest(e.Location, out int r, out int c) != Hit.Cell) { if (_tipCell.r >= 0) { _tip.Hide(this); _tipCell = (-1, -1); } return; }
            if (_tipCell == (r, c)) return;
            _tipCell = (r, c);
            var note = S.DataArea.Store.Find(r, c)?.Note;
            string text = note;
            bool show = !string.IsNullOrEmpty(note);
            if (TextTipPolicy != TextTipPolicy.Off)
            {
                var a = new TextTipFetchEventArgs(View, c, note);
                TextTipFetch?.Invoke(this, a);
                show = a.ShowTip && !string.IsNullOrEmpty(a.TipText); text = a.TipText;
            }
            // Notes show as tips here even with TextTipPolicy Off. The tip appears beside the
            // mouse for five seconds whatever the policy or TextTipDelay.
            if (show) { _tip.BackColor = TextTipAppearance.BackColor; _tip.ForeColor = TextTipAppearance.ForeColor; _tip.Show(text, this, e.X + 12, e.Y + 16, 5000); }
            else _tip.Hide(this);
        }

        private void ShowFilterMenu(int c, Point at)
        {
            var menu = new ContextMenuStrip();
            var values = new SortedSet<string>(StringComparer.OrdinalIgnoreCase);
            for (int r = 0; r < S.RowCount; r++) { var t = S.DataArea.TextAt(r, c); if (t.Length > 0) values.Add(t); }
            foreach (var f in new[] { RowFilter.All }.Concat(values).Concat(new[] { RowFilter.Blanks, RowFilter.NonBlanks }))
            {
                var item = menu.Items.Add(f);
                var filter = f;
                item.Click += (s, e) =>
                {
                    S.RowFilter.Apply(c, filter);
                    AutoFilteredColumn?.Invoke(this, new AutoFilteredColumnEventArgs(S, c, filter));
                    UpdateScrollBars(); Invalidate();
                };
            }
            menu.Show(this, at);
        }

        // ---- keyboard ----
        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode)
            {
                case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right: case Keys.Tab: case Keys.Enter: case Keys.Escape: case Keys.PageUp: case Keys.PageDown: case Keys.Home: case Keys.End:
                    return true;
            }
            return base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.Handled || Sheets.Count == 0) return;
            int r = S.ActiveRowIndex, c = S.ActiveColumnIndex;
            switch (e.KeyCode)
            {
                case Keys.Up: MoveActive(-1, 0); break;
                case Keys.Down: MoveActive(1, 0); break;
                case Keys.Left: MoveActive(0, -1); break;
                case Keys.Right: MoveActive(0, 1); break;
                // A page is taken as the body height over 20 pixels, whatever the real row
                // heights: a 400-pixel body moves 20 rows. FarPoint moves by the rows actually
                // visible.
                case Keys.PageUp: MoveActive(-Math.Max(1, Body.Height / 20), 0); break;
                case Keys.PageDown: MoveActive(Math.Max(1, Body.Height / 20), 0); break;
                case Keys.Home: MoveActive(0, -c); break;
                case Keys.End: MoveActive(0, S.ColumnCount - 1 - c); break;
                case Keys.Tab: Step(!e.Shift); break;
                case Keys.Enter: MoveActive(1, 0); break;
                case Keys.F2: if (Editable(r, c)) BeginEdit(r, c, null); break;
                case Keys.Space:
                    if (S.DataArea.CellTypeAt(r, c) is CheckBoxCellType && Editable(r, c)) ToggleCheck(r, c);
                    else if (S.DataArea.CellTypeAt(r, c) is ButtonCellType && Editable(r, c)) ButtonClicked?.Invoke(this, new EditorNotifyEventArgs(r, c));
                    else return;
                    break;
                case Keys.Delete:
                    if (Editable(r, c)) { S.DataArea.SetValue(r, c, null, false); Change?.Invoke(this, new ChangeEventArgs(r, c)); }
                    break;
                default: return;
            }
            e.Handled = true;
            Invalidate();
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (e.Handled || Sheets.Count == 0 || char.IsControl(e.KeyChar) || e.KeyChar == ' ' && S.DataArea.CellTypeAt(S.ActiveRowIndex, S.ActiveColumnIndex) is CheckBoxCellType) return;
            int r = S.ActiveRowIndex, c = S.ActiveColumnIndex;
            var ct = S.DataArea.CellTypeAt(r, c);
            if (Editable(r, c) && !(ct is CheckBoxCellType) && !(ct is ButtonCellType)) { BeginEdit(r, c, e.KeyChar.ToString()); e.Handled = true; }
        }

        private void MoveActive(int dr, int dc)
        {
            EndEdit(true);
            int r = Math.Max(0, Math.Min(S.RowCount - 1, S.ActiveRowIndex + dr));
            int c = Math.Max(0, Math.Min(S.ColumnCount - 1, S.ActiveColumnIndex + dc));
            while (dc != 0 && c > 0 && c < S.ColumnCount - 1 && S.DataArea.ColAxis.SizeOf(c) == 0) c += Math.Sign(dc);
            while (dr != 0 && r > 0 && r < S.RowCount - 1 && S.DataArea.RowAxis.SizeOf(r) == 0) r += Math.Sign(dr);
            S.ActiveRowIndex = r; S.ActiveColumnIndex = c;
            Select(r, c, Keys.None);
            ScrollIntoView(r, c);
            Invalidate();
        }

        /// <summary>Tab: next (or previous) visible cell; past the last one the Advance event is raised.</summary>
        private void Step(bool forward)
        {
            EndEdit(true);
            int r = S.ActiveRowIndex, c = S.ActiveColumnIndex;
            do
            {
                c += forward ? 1 : -1;
                if (c >= S.ColumnCount) { c = 0; r++; }
                if (c < 0) { c = S.ColumnCount - 1; r--; }
                if (r < 0 || r >= S.RowCount)
                {
                    // past the first or last cell; a handler may add a row, and then the cursor goes on into it
                    Advance?.Invoke(this, new AdvanceEventArgs(forward));
                    if (r < 0 || r >= S.RowCount) return;
                }
            } while (S.DataArea.ColAxis.SizeOf(c) == 0 || !S.DataArea.TabStopAt(r, c));
            S.ActiveRowIndex = r; S.ActiveColumnIndex = c;
            Select(r, c, Keys.None);
            ScrollIntoView(r, c);
            Invalidate();
        }

        protected override bool ProcessDialogKey(Keys keyData)
        {
            if ((keyData & Keys.KeyCode) == Keys.Tab && Focused) { OnKeyDown(new KeyEventArgs(keyData)); return true; }
            return base.ProcessDialogKey(keyData);
        }

        // ---- editing ----
        private void BeginEdit(int r, int c, string typed)
        {
            EndEdit(true);
            ScrollIntoView(r, c);
            var rect = CellRect(r, c);
            if (rect.IsEmpty) return;
            var ct = S.DataArea.CellTypeAt(r, c);
            var font = S.DataArea.FontAt(r, c) ?? Font;
            _editRow = r; _editCol = c; _editOld = S.DataArea.ValueAt(r, c); _editChanged = false;
            Control ed;
            if (ct is ComboBoxCellType cb)
            {
                var box = new ComboBox { DropDownStyle = cb.Editable ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList, Font = font, MaxDropDownItems = Math.Max(1, cb.MaxDrop) };
                box.Items.AddRange(cb.ListItems());
                if (cb.ListWidth > 0) box.DropDownWidth = cb.ListWidth;
                var cur = S.DataArea.TextAt(r, c);
                int idx = box.Items.IndexOf(cur);
                if (idx >= 0) box.SelectedIndex = idx; else if (cb.Editable) box.Text = cur;
                // Picking an item writes its text into the cell at once, before the edit ends, and
                // EditorText does the same for typed text.
                box.SelectionChangeCommitted += (s, e) => { EditorText(box.SelectedItem?.ToString() ?? box.Text); ComboSelChange?.Invoke(this, new EditorNotifyEventArgs(r, c)); };
                box.DropDownClosed += (s, e) => ComboCloseUp?.Invoke(this, new EditorNotifyEventArgs(r, c));
                if (cb.Editable) box.TextChanged += (s, e) => EditorText(box.Text);
                ed = box;
            }
            else
            {
                var tb = new TextBox { BorderStyle = BorderStyle.None, Font = font, Text = S.DataArea.TextAt(r, c) };
                if (ct is TextCellType t) { tb.Multiline = t.Multiline; tb.WordWrap = t.WordWrap; if (t.MaxLength > 0) tb.MaxLength = t.MaxLength; tb.CharacterCasing = t.CharacterCasing; }
                if (ct is NumberCellType) tb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
                if (typed != null) { tb.Text = typed; tb.SelectionStart = tb.Text.Length; }
                else tb.SelectAll();
                tb.TextChanged += (s, e) => EditorText(tb.Text);
                if (ct is MultiColumnComboBoxCellType mc) tb.DoubleClick += (s, e) => OpenSubEditor(mc, r, c);
                ed = tb;
            }
            ed.Bounds = new Rectangle(rect.X + 1, rect.Y + 1, Math.Max(10, rect.Width - 2), Math.Max(10, rect.Height - 2));
            ed.KeyDown += EditorKeyDown;
            ed.Leave += (s, e) => { if (_editor == ed && !ed.ContainsFocus) BeginInvoke((Action)(() => { if (_editor == ed && !ContainsFocus) EndEdit(true); })); };
            _editor = ed;
            Controls.Add(ed);
            ed.Focus();
            if (typed != null && ed is TextBox) EditorText(((TextBox)ed).Text);
            if (ed is ComboBox cbx && !((ComboBoxCellType)ct).Editable) cbx.DroppedDown = true;
            if (ct is MultiColumnComboBoxCellType mct) OpenSubEditor(mct, r, c);
            Invalidate();
        }

        /// <summary>The typed text goes into the cell at once, so EditChange handlers read it from the sheet.</summary>
        private void EditorText(string text)
        {
            if (_editor == null) return;
            S.DataArea.SetValue(_editRow, _editCol, text, true);
            _editChanged = true;
            EditChange?.Invoke(this, new EditorNotifyEventArgs(_editRow, _editCol));
        }

        private void EditorKeyDown(object sender, KeyEventArgs e)
        {
            var ke = new KeyEventArgs(e.KeyData);
            base.OnKeyDown(ke);   // the program's KeyDown handlers see keys typed in the editor too
            if (ke.Handled) { e.Handled = true; return; }
            switch (e.KeyCode)
            {
                case Keys.Escape:
                    EndEdit(false); e.Handled = true; break;
                case Keys.Enter:
                    if (_editor is TextBox tb && tb.Multiline && e.Shift) return;
                    EndEdit(true); MoveActive(1, 0); e.Handled = true; e.SuppressKeyPress = true; break;
                case Keys.Tab:
                    EndEdit(true); Step(!e.Shift); e.Handled = true; e.SuppressKeyPress = true; break;
                case Keys.Up:
                case Keys.Down:
                    if (_editor is ComboBox || _editor is TextBox t2 && t2.Multiline) return;
                    EndEdit(true); MoveActive(e.KeyCode == Keys.Up ? -1 : 1, 0); e.Handled = true; break;
            }
        }

        private void EndEdit(bool commit)
        {
            if (_editor == null) return;
            var ed = _editor; int r = _editRow, c = _editCol;
            _editor = null;
            if (!commit && _editChanged) S.DataArea.SetValue(r, c, _editOld, false);
            Controls.Remove(ed);
            ed.Dispose();
            if (commit && _editChanged && !Equals(_editOld, S.DataArea.ValueAt(r, c))) Change?.Invoke(this, new ChangeEventArgs(r, c));
            _editRow = _editCol = -1;
            if (!IsDisposed && Visible) Focus();
            Invalidate();
        }

        /// <summary>The list of a multi-column combo cell: a grid over DataSourceList; the pick fills the cell.</summary>
        private void OpenSubEditor(MultiColumnComboBoxCellType mc, int r, int c)
        {
            var sub = new FpSpread { BorderStyle = BorderStyle.FixedSingle, VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded, HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded };
            var sheet = new SheetView { OperationMode = OperationMode.SingleSelect, DataAutoSizeColumns = true };
            sub.Sheets.Add(sheet);
            sheet.DataSource = mc.DataSourceList;
            sheet.Protect = true;
            for (int i = 0; i < sheet.ColumnCount; i++) sheet.Columns[i].Locked = true;
            var rect = CellRect(r, c);
            var host = new Form { FormBorderStyle = FormBorderStyle.None, ShowInTaskbar = false, StartPosition = FormStartPosition.Manual, TopMost = true };
            host.Controls.Add(sub); sub.Dock = DockStyle.Fill;
            SubEditorOpening?.Invoke(this, new SubEditorOpeningEventArgs(sub, c));
            host.Size = new Size(Math.Max(sub.Width, mc.ListWidth > 0 ? mc.ListWidth : 300), 200);
            host.Location = PointToScreen(new Point(rect.Left, rect.Bottom));
            bool picked = false;
            void Close()
            {
                if (host.IsDisposed) return;
                if (picked && sheet.ActiveRowIndex >= 0 && sheet.RowCount > 0)
                    S.DataArea.SetValue(r, c, sheet.DataArea.TextAt(sheet.ActiveRowIndex, Math.Max(0, mc.ColumnEdit)), true);
                SubEditorClosed?.Invoke(this, new SubEditorClosedEventArgs(sub, r, c));
                host.Close(); host.Dispose();
            }
            sub.CellClick += (s, e) => { picked = true; };
            sub.DoubleClick += (s, e) => { picked = true; Close(); };
            sub.KeyDown += (s, e) => { if (e.KeyCode == Keys.Enter) { picked = true; Close(); } else if (e.KeyCode == Keys.Escape) { sheet.ClearSelection(); Close(); } };
            host.Deactivate += (s, e) => Close();
            host.Show(FindForm());
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _tip.Dispose();
            base.Dispose(disposing);
        }
    }
}
