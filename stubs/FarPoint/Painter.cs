// Replacement for the FarPoint Spread grid: drawing of a sheet and the small formula evaluator,
// written from the calls 005_BrivoTra makes (spans, colours, fonts, headers, check boxes, buttons, notes).
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win.Spread
{
    internal static class Painter
    {
        internal static float PreferredWidth(Area a, int c)
        {
            float w = 20;
            using (var bmp = new Bitmap(1, 1))
            using (var g = Graphics.FromImage(bmp))
            {
                int n = Math.Min(a.RowCount, 2000);
                for (int r = 0; r < n; r++)
                {
                    var t = a.TextAt(r, c);
                    if (t.Length == 0) continue;
                    var d = a.Store.Find(r, c);
                    if (d != null && d.ColumnSpan > 1) continue;
                    w = Math.Max(w, g.MeasureString(t, a.FontAt(r, c) ?? a.Sheet.SpreadFont).Width + 6);
                }
                if (a.Kind == AreaKind.Data)
                {
                    var h = a.Sheet.ColumnHeaderArea;
                    for (int r = 0; r < h.RowCount; r++)
                    {
                        var d = h.Store.Find(r, c);
                        if (d != null && d.ColumnSpan > 1) continue;
                        var t = h.TextAt(r, c);
                        if (t.Length > 0) w = Math.Max(w, g.MeasureString(t, h.FontAt(r, c) ?? a.Sheet.SpreadFont).Width + 6);
                    }
                }
            }
            return (float)Math.Ceiling(w);
        }

        internal static float PreferredHeight(Area a, int r)
        {
            float h = 14;
            using (var bmp = new Bitmap(1, 1))
            using (var g = Graphics.FromImage(bmp))
            {
                for (int c = 0; c < a.ColumnCount; c++)
                {
                    var t = a.TextAt(r, c);
                    if (t.Length == 0) continue;
                    float w = Math.Max(10, a.ColAxis.SizeOf(c) - 4);
                    h = Math.Max(h, g.MeasureString(t, a.FontAt(r, c) ?? a.Sheet.SpreadFont, (int)w).Height + 4);
                }
            }
            return (float)Math.Ceiling(h);
        }

        private static StringFormat Format(CellHorizontalAlignment ha, CellVerticalAlignment va, bool number, bool wrap)
        {
            var f = new StringFormat { Trimming = StringTrimming.EllipsisCharacter };
            if (!wrap) f.FormatFlags |= StringFormatFlags.NoWrap;
            switch (ha)
            {
                case CellHorizontalAlignment.Center: f.Alignment = StringAlignment.Center; break;
                case CellHorizontalAlignment.Right: case CellHorizontalAlignment.Far: f.Alignment = StringAlignment.Far; break;
                case CellHorizontalAlignment.Left: f.Alignment = StringAlignment.Near; break;
                default: f.Alignment = number ? StringAlignment.Far : StringAlignment.Near; break;
            }
            switch (va)
            {
                case CellVerticalAlignment.Top: f.LineAlignment = StringAlignment.Near; break;
                case CellVerticalAlignment.Center: f.LineAlignment = StringAlignment.Center; break;
                default: f.LineAlignment = StringAlignment.Far; break;
            }
            return f;
        }

        private static string Letters(int c)
        {
            var s = "";
            for (c++; c > 0; c = (c - 1) / 26) s = (char)('A' + (c - 1) % 26) + s;
            return s;
        }

        /// <summary>Cells covered by another cell's span (not their anchors).</summary>
        private static HashSet<(int, int)> Covered(Area a, out List<(int r, int c, int rs, int cs)> anchors)
        {
            var set = new HashSet<(int, int)>();
            anchors = new List<(int, int, int, int)>();
            foreach (var kv in a.Store.All)
            {
                var d = kv.Value;
                if (d.RowSpan <= 1 && d.ColumnSpan <= 1) continue;
                anchors.Add((kv.Key.Item1, kv.Key.Item2, d.RowSpan, d.ColumnSpan));
                for (int i = 0; i < d.RowSpan; i++)
                    for (int j = 0; j < d.ColumnSpan; j++)
                        if (i > 0 || j > 0) set.Add((kv.Key.Item1 + i, kv.Key.Item2 + j));
            }
            return set;
        }

        internal static void PaintSheet(Graphics g, SheetView s, FpSpread sp, Rectangle body, int hdrW, int hdrH,
            Dictionary<int, (int x, int w)> cols, Dictionary<int, (int y, int h)> rows, (int r, int c) editing)
        {
            var font = sp.Font;
            var oldClip = g.Clip;
            // data cells
            var dataRect = new Rectangle(body.Left + hdrW, body.Top + hdrH, Math.Max(0, body.Width - hdrW), Math.Max(0, body.Height - hdrH));
            g.SetClip(dataRect);
            var covered = Covered(s.DataArea, out _);
            var hl = s.HorizontalGridLine; var vl = s.VerticalGridLine;
            // Every grid line type other than None is drawn here as a flat line in its Color.
            // Spread draws its Raised and Lowered types with the highlight and shadow colours,
            // which this stub keeps but never uses.
            using (var hPen = new Pen(hl.Type == GridLineType.None ? Color.Transparent : hl.Color))
            using (var vPen = new Pen(vl.Type == GridLineType.None ? Color.Transparent : vl.Color))
            {
                foreach (var rr in rows)
                    foreach (var cc in cols)
                    {
                        int r = rr.Key, c = cc.Key;
                        if (rr.Value.h == 0 || cc.Value.w == 0 || covered.Contains((r, c))) continue;
                        var rect = SpanRect(s.DataArea, r, c, cc.Value.x, rr.Value.y, cc.Value.w, rr.Value.h);
                        PaintCell(g, s.DataArea, r, c, rect, font, s.IsSelected(r, c), (r, c) == editing, sp);
                        if (hl.Type != GridLineType.None) g.DrawLine(hPen, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1);
                        if (vl.Type != GridLineType.None) g.DrawLine(vPen, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1);
                        s.DataArea.BorderAt(r, c)?.Paint(g, rect);
                    }
                // the active cell
                if (sp.Focused || sp.ContainsFocus)
                    if (rows.TryGetValue(s.ActiveRowIndex, out var ar) && cols.TryGetValue(s.ActiveColumnIndex, out var ac))
                    {
                        var rect = SpanRect(s.DataArea, s.ActiveRowIndex, s.ActiveColumnIndex, ac.x, ar.y, ac.w, ar.h);
                        using (var p = new Pen(Color.Black, 2)) g.DrawRectangle(p, rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2);
                    }
            }
            // column header
            if (hdrH > 0)
            {
                g.SetClip(new Rectangle(body.Left + hdrW, body.Top, Math.Max(0, body.Width - hdrW), hdrH));
                var h = s.ColumnHeaderArea;
                var cov = Covered(h, out _);
                int y = body.Top;
                for (int r = 0; r < h.RowCount; r++)
                {
                    int rh = (int)h.RowAxis.SizeOf(r);
                    foreach (var cc in cols)
                    {
                        if (cc.Value.w == 0 || cov.Contains((r, cc.Key))) continue;
                        var rect = SpanRect(h, r, cc.Key, cc.Value.x, y, cc.Value.w, rh, true);
                        string auto = r == s.ColumnHeader.LabelRow && s.ColumnHeader.AutoText != HeaderAutoText.Blank
                            ? (s.ColumnHeader.AutoText == HeaderAutoText.Letters ? Letters(cc.Key) : (cc.Key + 1).ToString()) : "";
                        PaintHeader(g, h, r, cc.Key, rect, font, auto);
                        if (s.DataArea.ColAxis[cc.Key].AllowAutoFilter && r == h.RowCount - 1)
                            g.FillPolygon(Brushes.Black, new[] { new Point(rect.Right - 10, rect.Bottom - 9), new Point(rect.Right - 4, rect.Bottom - 9), new Point(rect.Right - 7, rect.Bottom - 5) });
                    }
                    y += rh;
                }
            }
            // row header
            if (hdrW > 0)
            {
                g.SetClip(new Rectangle(body.Left, body.Top + hdrH, hdrW, Math.Max(0, body.Height - hdrH)));
                var h = s.RowHeaderArea;
                var cov = Covered(h, out _);
                int x = body.Left;
                for (int c = 0; c < h.ColumnCount; c++)
                {
                    int cw = (int)h.ColAxis.SizeOf(c);
                    foreach (var rr in rows)
                    {
                        if (rr.Value.h == 0 || cov.Contains((rr.Key, c))) continue;
                        var rect = SpanRect(h, rr.Key, c, x, rr.Value.y, cw, rr.Value.h, true);
                        string auto = c == s.RowHeader.LabelColumn && s.RowHeader.AutoText != HeaderAutoText.Blank
                            ? (s.RowHeader.AutoText == HeaderAutoText.Letters ? Letters(rr.Key) : (rr.Key + 1).ToString()) : "";
                        PaintHeader(g, h, rr.Key, c, rect, font, auto);
                    }
                    x += cw;
                }
            }
            // corner
            g.Clip = oldClip;
            if (hdrW > 0 && hdrH > 0)
            {
                var rect = new Rectangle(body.Left, body.Top, hdrW, hdrH);
                var back = s.SheetCornerStyle.BackColor;
                using (var b = new SolidBrush(back.IsEmpty || back == Color.Transparent ? SystemColors.Control : back)) g.FillRectangle(b, rect);
                ControlPaint.DrawBorder3D(g, rect, Border3DStyle.Etched);
                if (!string.IsNullOrEmpty(s.SheetCornerStyleName))
                    using (var f = Format(CellHorizontalAlignment.Center, CellVerticalAlignment.Center, false, true))
                    using (var b = new SolidBrush(s.SheetCornerStyle.ForeColor.IsEmpty ? SystemColors.ControlText : s.SheetCornerStyle.ForeColor))
                        g.DrawString(s.SheetCornerStyleName, s.SheetCornerStyle.Font ?? font, b, rect, f);
            }
        }

        private static Rectangle SpanRect(Area a, int r, int c, int x, int y, int w, int h, bool header = false)
        {
            var d = a.Store.Find(r, c);
            if (d != null)
            {
                for (int i = 1; i < d.ColumnSpan; i++) w += (int)a.ColAxis.SizeOf(c + i);
                for (int i = 1; i < d.RowSpan; i++) h += (int)a.RowAxis.SizeOf(r + i);
            }
            return new Rectangle(x, y, w, h);
        }

        private static void PaintHeader(Graphics g, Area h, int r, int c, Rectangle rect, Font font, string auto)
        {
            var back = h.BackColorAt(r, c);
            using (var b = new SolidBrush(back == null || back.Value.IsEmpty || back.Value == Color.Transparent ? SystemColors.Control : back.Value)) g.FillRectangle(b, rect);
            ControlPaint.DrawBorder3D(g, rect, Border3DStyle.Etched);
            var text = h.TextAt(r, c);
            if (text.Length == 0) text = auto;
            if (text.Length == 0) return;
            var fore = h.ForeColorAt(r, c);
            var ha = h.HAlignAt(r, c);
            using (var f = Format(ha == CellHorizontalAlignment.General ? CellHorizontalAlignment.Center : ha, h.VAlignAt(r, c) == CellVerticalAlignment.General ? CellVerticalAlignment.Center : h.VAlignAt(r, c), false, true))
            using (var b = new SolidBrush(fore == null || fore.Value.IsEmpty ? SystemColors.ControlText : fore.Value))
                g.DrawString(text, h.FontAt(r, c) ?? font, b, Rectangle.Inflate(rect, -2, -1), f);
        }

        private static void PaintCell(Graphics g, Area a, int r, int c, Rectangle rect, Font font, bool selected, bool editing, FpSpread sp)
        {
            var s = a.Sheet;
            var back = a.BackColorAt(r, c);
            Color bc = back.HasValue && !back.Value.IsEmpty ? back.Value : Color.Empty;
            if (bc.IsEmpty) { var alt = s.AlternatingRows.BackFor(r); bc = alt.IsEmpty || alt == Color.Transparent ? Color.White : alt; }
            bool locked = s.Protect && a.LockedAt(r, c);
            if (locked && !s.LockBackColor.IsEmpty) bc = s.LockBackColor;
            using (var b = new SolidBrush(bc == Color.Transparent ? Color.White : bc)) g.FillRectangle(b, rect);
            if (selected && s.SelectionStyle != SelectionStyles.None)
                using (var b = new SolidBrush(Color.FromArgb(90, s.SelectionBackColor.IsEmpty ? SystemColors.Highlight : s.SelectionBackColor))) g.FillRectangle(b, rect);
            if (editing) return;
            var fore = a.ForeColorAt(r, c);
            Color fc = fore.HasValue && !fore.Value.IsEmpty ? fore.Value : Color.Black;
            if (locked && !s.LockForeColor.IsEmpty) fc = s.LockForeColor;
            if (selected && !s.SelectionForeColor.IsEmpty) fc = s.SelectionForeColor;
            var ct = a.CellTypeAt(r, c);
            var f = a.FontAt(r, c) ?? font;
            var inner = Rectangle.Inflate(rect, -2, -1);
            if (ct is CheckBoxCellType)
            {
                int sz = Math.Min(13, Math.Min(rect.Width, rect.Height) - 2);
                var box = new Rectangle(rect.Left + (rect.Width - sz) / 2, rect.Top + (rect.Height - sz) / 2, sz, sz);
                if (sz > 4) ControlPaint.DrawCheckBox(g, box, ButtonState.Flat | (CheckBoxCellType.IsChecked(a.ValueAt(r, c)) ? ButtonState.Checked : ButtonState.Normal));
            }
            else if (ct is ButtonCellType bt)
            {
                var br = Rectangle.Inflate(rect, -1, -1);
                using (var b = new SolidBrush(bt.ButtonColor.IsEmpty ? SystemColors.Control : bt.ButtonColor)) g.FillRectangle(b, br);
                ControlPaint.DrawBorder3D(g, br, Border3DStyle.Raised);
                using (var sf = Format(CellHorizontalAlignment.Center, CellVerticalAlignment.Center, false, false))
                using (var b = new SolidBrush(bt.TextColor.IsEmpty ? SystemColors.ControlText : bt.TextColor))
                    g.DrawString(a.TextAt(r, c), f, b, br, sf);
            }
            else if (a.ValueAt(r, c) is Image img)
            {
                g.DrawImage(img, inner);
            }
            else
            {
                var text = a.TextAt(r, c);
                if (ct is ComboBoxCellType && ShowButton(sp, s, r, c))
                {
                    var arrow = new Rectangle(rect.Right - 16, rect.Top + 1, 15, rect.Height - 2);
                    ControlPaint.DrawComboButton(g, arrow, ButtonState.Flat);
                    inner.Width -= 16;
                }
                if (text.Length > 0)
                {
                    bool wrap = ct is TextCellType tt && (tt.WordWrap || tt.Multiline);
                    using (var sf = Format(a.HAlignAt(r, c), a.VAlignAt(r, c), ct is NumberCellType || a.ValueAt(r, c) is double, wrap))
                    using (var b = new SolidBrush(fc))
                    {
                        var to = ct is TextCellType t2 ? t2.TextOrientation : TextOrientation.TextHorizontal;
                        if (to == TextOrientation.TextRotateUp || to == TextOrientation.TextVerticalFlipped || to == TextOrientation.VerticalRight)
                        {
                            var st = g.Save();
                            g.TranslateTransform(inner.Left + inner.Width / 2f, inner.Top + inner.Height / 2f);
                            g.RotateTransform(to == TextOrientation.TextRotateUp ? -90 : 90);
                            g.DrawString(text, f, b, new RectangleF(-inner.Height / 2f, -inner.Width / 2f, inner.Height, inner.Width), sf);
                            g.Restore(st);
                        }
                        else g.DrawString(text, f, b, inner, sf);
                    }
                }
            }
            var d = a.Store.Find(r, c);
            if (d != null && !string.IsNullOrEmpty(d.Note))
                using (var b = new SolidBrush(d.NoteIndicatorColor.IsEmpty ? Color.Red : d.NoteIndicatorColor))
                    g.FillPolygon(b, new[] { new Point(rect.Right - 6, rect.Top), new Point(rect.Right - 1, rect.Top), new Point(rect.Right - 1, rect.Top + 5) });
        }

        private static bool ShowButton(FpSpread sp, SheetView s, int r, int c)
        {
            var m = sp.ButtonDrawMode;
            if (m == ButtonDrawModes.Always || (m & ButtonDrawModes.AlwaysPrimaryButton) != 0) return true;
            return (m & ButtonDrawModes.CurrentCell) != 0 && r == s.ActiveRowIndex && c == s.ActiveColumnIndex
                || (m & ButtonDrawModes.CurrentRow) != 0 && r == s.ActiveRowIndex
                || (m & ButtonDrawModes.CurrentColumn) != 0 && c == s.ActiveColumnIndex;
        }
    }

    /// <summary>Evaluates the formulas the program sets: sums and differences of cells (R1C1 or A1) and SUM of ranges.</summary>
    internal static class Formulas
    {
        /// <summary>
        /// Only a few kinds of term are understood: additions and subtractions of numbers, of
        /// single-cell references and of SUM over an A1 range. Any other operator or function, such
        /// as * or AVERAGE, makes Evaluate return null, whereas Spread's formula engine computes
        /// them.
        /// </summary>
        private static readonly Regex Term = new Regex(@"([+-]?)\s*(SUM\(([A-Z]+)(\d+):([A-Z]+)(\d+)\)|R(\[-?\d+\]|\d+)?C(\[-?\d+\]|\d+)?|([A-Z]+)(\d+)|\d+(\.\d+)?)", RegexOptions.IgnoreCase);

        [ThreadStatic] private static int _depth;

        internal static object Evaluate(SheetView s, int row, int col, string formula)
        {
            if (_depth > 20) return null;
            _depth++;
            try
            {
                var text = formula.Trim().TrimStart('=');
                double total = 0; int pos = 0;
                foreach (Match m in Term.Matches(text))
                {
                    if (text.Substring(pos, m.Index - pos).Trim().Length > 0) return null;
                    pos = m.Index + m.Length;
                    double v;
                    if (m.Groups[3].Success)
                    {
                        int c1 = Col(m.Groups[3].Value), r1 = int.Parse(m.Groups[4].Value) - 1, c2 = Col(m.Groups[5].Value), r2 = int.Parse(m.Groups[6].Value) - 1;
                        v = 0;
                        for (int r = Math.Min(r1, r2); r <= Math.Max(r1, r2); r++)
                            for (int c = Math.Min(c1, c2); c <= Math.Max(c1, c2); c++) v += Num(s, r, c);
                    }
                    else if (m.Value.TrimStart('+', '-', ' ').StartsWith("R", StringComparison.OrdinalIgnoreCase) && !m.Groups[9].Success)
                        v = Num(s, Ref(m.Groups[7].Value, row), Ref(m.Groups[8].Value, col));
                    else if (m.Groups[9].Success)
                        v = Num(s, int.Parse(m.Groups[10].Value) - 1, Col(m.Groups[9].Value));
                    else v = double.Parse(m.Value.TrimStart('+', '-', ' '), CultureInfo.InvariantCulture);
                    total += m.Groups[1].Value == "-" ? -v : v;
                }
                if (text.Substring(pos).Trim().Length > 0) return null;
                return total;
            }
            catch (Exception) { return null; }
            finally { _depth--; }
        }

        private static int Ref(string g, int here)
        {
            if (string.IsNullOrEmpty(g)) return here;
            if (g.StartsWith("[")) return here + int.Parse(g.Trim('[', ']'));
            return int.Parse(g) - 1;
        }

        private static int Col(string letters)
        {
            int c = 0;
            foreach (var ch in letters.ToUpperInvariant()) c = c * 26 + (ch - 'A' + 1);
            return c - 1;
        }

        private static double Num(SheetView s, int r, int c)
        {
            if (r < 0 || c < 0) return 0;
            var v = s.DataArea.ValueAt(r, c);
            return NumberCellType.TryNumber(v, out var d) ? d : 0;
        }
    }
}
