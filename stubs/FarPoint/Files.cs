// Replacement for the FarPoint Spread grid: the file work the program asks of a grid (HTML of a range for
// payslips, Excel export through NPOI, tab-separated text import, the saved XML layout, printing), written from its calls.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Windows.Forms;
using System.Xml;
using FarPoint.Win.Spread.CellType;

namespace FarPoint.Win.Spread
{
    internal static class SheetFiles
    {
        /// <summary>Creates the folder of a file; the program's paths use backslashes.</summary>
        internal static void EnsureFolder(string fileName)
        {
            var p = Path.DirectorySeparatorChar == '/' ? fileName.Replace('\\', '/') : fileName;
            var dir = Path.GetDirectoryName(Path.GetFullPath(p));
            if (!string.IsNullOrEmpty(dir) && !Directory.Exists(dir)) Directory.CreateDirectory(dir);
        }

        private static string Html(string s) => WebUtility.HtmlEncode(s ?? "").Replace("\r\n", "<br>").Replace("\n", "<br>");
        private static string Css(Color c) => c.IsEmpty || c == Color.Transparent ? null : "#" + c.R.ToString("X2") + c.G.ToString("X2") + c.B.ToString("X2");

        private static string Align(CellHorizontalAlignment a, bool number)
        {
            switch (a)
            {
                case CellHorizontalAlignment.Center: return "center";
                case CellHorizontalAlignment.Right: case CellHorizontalAlignment.Far: return "right";
                case CellHorizontalAlignment.Left: return "left";
                default: return number ? "right" : "left";
            }
        }

        /// <summary>Writes a block of the sheet as an HTML table; -1 for row or column means from the first one to the end.</summary>
        internal static void SaveHtml(SheetView s, int row, int column, int rowCount, int columnCount, bool columnHeaders, bool rowHeaders, string fileName)
        {
            if (row < 0) { row = 0; rowCount = s.RowCount; }
            if (column < 0) { column = 0; columnCount = s.ColumnCount; }
            int r2 = Math.Min(s.RowCount, row + rowCount), c2 = Math.Min(s.ColumnCount, column + columnCount);
            var sb = new StringBuilder();
            sb.AppendLine("<html><head><meta http-equiv=\"Content-Type\" content=\"text/html; charset=utf-8\"><title>" + Html(s.SheetName) + "</title></head><body>");
            sb.AppendLine("<table border=\"0\" cellspacing=\"0\" cellpadding=\"2\" style=\"border-collapse:collapse\">");
            var cols = Enumerable.Range(column, Math.Max(0, c2 - column)).Where(c => s.DataArea.ColAxis.SizeOf(c) > 0).ToList();
            sb.Append("<colgroup>");
            foreach (var c in cols) sb.Append("<col width=\"" + (int)s.DataArea.ColAxis.SizeOf(c) + "\">");
            sb.AppendLine("</colgroup>");
            if (columnHeaders)
                for (int hr = 0; hr < s.ColumnHeaderArea.RowCount; hr++)
                    Row(sb, s.ColumnHeaderArea, hr, cols, true, rowHeaders ? "" : null);
            for (int r = row; r < r2; r++)
            {
                if (s.DataArea.RowAxis.SizeOf(r) == 0) continue;
                Row(sb, s.DataArea, r, cols, false, rowHeaders ? s.RowHeaderArea.TextAt(r, Math.Max(0, s.RowHeader.LabelColumn)) : null);
            }
            sb.AppendLine("</table></body></html>");
            EnsureFolder(fileName);
            File.WriteAllText(fileName, sb.ToString(), new UTF8Encoding(false));
        }

        private static void Row(StringBuilder sb, Area a, int r, System.Collections.Generic.List<int> cols, bool header, string rowHeader)
        {
            sb.Append("<tr height=\"" + (int)a.RowAxis.SizeOf(r) + "\">");
            if (rowHeader != null) sb.Append(header ? "<th></th>" : "<th>" + Html(rowHeader) + "</th>");
            // cells hidden under another cell's span are left out
            var covered = new System.Collections.Generic.HashSet<(int, int)>();
            foreach (var kv in a.Store.All)
            {
                var d = kv.Value;
                for (int i = 0; i < d.RowSpan; i++) for (int j = 0; j < d.ColumnSpan; j++) if (i > 0 || j > 0) covered.Add((kv.Key.Item1 + i, kv.Key.Item2 + j));
            }
            foreach (var c in cols)
            {
                if (covered.Contains((r, c))) continue;
                var d = a.Store.Find(r, c);
                var tag = header ? "th" : "td";
                var style = new StringBuilder();
                var back = a.BackColorAt(r, c); if (back.HasValue && Css(back.Value) != null) style.Append("background-color:" + Css(back.Value) + ";");
                var fore = a.ForeColorAt(r, c); if (fore.HasValue && Css(fore.Value) != null) style.Append("color:" + Css(fore.Value) + ";");
                var font = a.FontAt(r, c);
                if (font != null)
                {
                    style.Append("font-family:" + font.FontFamily.Name + ";font-size:" + font.SizeInPoints.ToString(CultureInfo.InvariantCulture) + "pt;");
                    if (font.Bold) style.Append("font-weight:bold;");
                    if (font.Italic) style.Append("font-style:italic;");
                    if (font.Underline) style.Append("text-decoration:underline;");
                }
                var border = a.BorderAt(r, c);
                if (border != null && border.Thickness > 0)
                {
                    var line = Math.Max(1, border.Thickness) + "px solid " + (Css(border.Color) ?? "#000000");
                    if (border.Left) style.Append("border-left:" + line + ";");
                    if (border.Top) style.Append("border-top:" + line + ";");
                    if (border.Right) style.Append("border-right:" + line + ";");
                    if (border.Bottom) style.Append("border-bottom:" + line + ";");
                }
                var va = a.VAlignAt(r, c);
                sb.Append("<" + tag);
                if (d != null && d.ColumnSpan > 1) sb.Append(" colspan=\"" + cols.Count(x => x >= c && x < c + d.ColumnSpan) + "\"");
                if (d != null && d.RowSpan > 1) sb.Append(" rowspan=\"" + d.RowSpan + "\"");
                sb.Append(" align=\"" + Align(a.HAlignAt(r, c), a.CellTypeAt(r, c) is NumberCellType || a.ValueAt(r, c) is double) + "\"");
                sb.Append(" valign=\"" + (va == CellVerticalAlignment.Top ? "top" : va == CellVerticalAlignment.Center ? "middle" : "bottom") + "\"");
                if (style.Length > 0) sb.Append(" style=\"" + style + "\"");
                var text = a.CellTypeAt(r, c) is CheckBoxCellType ? (CheckBoxCellType.IsChecked(a.ValueAt(r, c)) ? "&#10004;" : "") : Html(a.TextAt(r, c));
                sb.Append(">" + (text.Length == 0 ? "&nbsp;" : text) + "</" + tag + ">");
            }
            sb.AppendLine("</tr>");
        }

        /// <summary>Reads delimited text into the sheet, one line a row.</summary>
        internal static void LoadText(SheetView s, string fileName, bool unformatted, Model.IncludeHeaders includeHeaders, string rowDelimiter, string columnDelimiter, string cellDelimiter)
        {
            // The includeHeaders argument is not read, so header lines in the file land in data
            // rows like any other line; FarPoint's LoadTextFile reads header rows from the file
            // when that argument asks for them.
            var text = File.ReadAllText(fileName);
            var lines = text.Split(new[] { string.IsNullOrEmpty(rowDelimiter) ? "\n" : rowDelimiter }, StringSplitOptions.None)
                .Select(l => l.TrimEnd('\r')).ToList();
            while (lines.Count > 0 && lines[lines.Count - 1].Length == 0) lines.RemoveAt(lines.Count - 1);
            var colSep = string.IsNullOrEmpty(columnDelimiter) ? "\t" : columnDelimiter;
            // The cell delimiter is only removed from each piece after the split, so a column
            // delimiter inside a delimited cell still splits it; FarPoint treats the cell
            // delimiter as enclosing a cell's text.
            var rows = lines.Select(l => l.Split(new[] { colSep }, StringSplitOptions.None).Select(x => string.IsNullOrEmpty(cellDelimiter) ? x : x.Replace(cellDelimiter, "")).ToArray()).ToList();
            s.ClearRange(-1, -1, -1, -1, true);
            s.RowCount = rows.Count;
            s.ColumnCount = Math.Max(s.ColumnCount, rows.Count == 0 ? 0 : rows.Max(x => x.Length));
            for (int r = 0; r < rows.Count; r++)
                for (int c = 0; c < rows[r].Length; c++)
                    if (rows[r][c].Length > 0)
                    {
                        if (unformatted) s.DataArea.Store.Get(r, c).Value = rows[r][c];
                        else s.DataArea.SetValue(r, c, rows[r][c], true);
                    }
            s.Repaint();
        }

        /// <summary>Writes every sheet to an Excel workbook through NPOI (.xlsx when the name says so, else .xls):
        /// the column header rows, then the rows up to the last one with data; hidden columns are left out.</summary>
        internal static bool SaveExcel(FpSpread sp, string fileName)
        {
            EnsureFolder(fileName);
            // Only header texts, cell values and column widths go into the workbook, and colours,
            // fonts, borders, spans and formulas are not written; FarPoint's own Excel export
            // carries cell formatting and formulas as well.
            NPOI.SS.UserModel.IWorkbook wb = fileName.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase)
                ? (NPOI.SS.UserModel.IWorkbook)new NPOI.XSSF.UserModel.XSSFWorkbook() : new NPOI.HSSF.UserModel.HSSFWorkbook();
            int n = 0;
            foreach (SheetView s in sp.Sheets)
            {
                var name = string.IsNullOrEmpty(s.SheetName) ? "Sheet" + (n + 1) : s.SheetName;
                var ws = wb.CreateSheet(wb.GetSheet(name) == null ? name : name + " " + (n + 1)); n++;
                var cols = Enumerable.Range(0, s.ColumnCount).Where(c => s.DataArea.ColAxis[c].Visible).ToList();
                for (int i = 0; i < cols.Count; i++) ws.SetColumnWidth(i, Math.Min(255 * 256, (int)(s.DataArea.ColAxis.SizeOf(cols[i]) / 7f * 256) + 256));
                int xr = 0;
                for (int hr = 0; hr < s.ColumnHeaderArea.RowCount; hr++)
                {
                    var row = ws.CreateRow(xr++);
                    for (int i = 0; i < cols.Count; i++) row.CreateCell(i).SetCellValue(s.ColumnHeaderArea.TextAt(hr, cols[i]));
                }
                int last = s.NonEmptyRowCount;
                for (int r = 0; r < last; r++)
                {
                    if (!s.DataArea.RowAxis[r].Visible) continue;
                    var row = ws.CreateRow(xr++);
                    for (int i = 0; i < cols.Count; i++)
                    {
                        var v = s.DataArea.ValueAt(r, cols[i]);
                        if (v == null) continue;
                        var cell = row.CreateCell(i);
                        if (v is bool b) cell.SetCellValue(b);
                        else if (v is double d) cell.SetCellValue(d);
                        else cell.SetCellValue(s.DataArea.TextAt(r, cols[i]));
                    }
                }
            }
            using (var f = File.Create(fileName)) wb.Write(f);
            return true;
        }

        /// <summary>Prints the sheet's visible rows and columns through the system's printing, page after page.</summary>
        internal static void Print(FpSpread sp, SheetView s)
        {
            var info = s.PrintInfo;
            var doc = new PrintDocument { DocumentName = string.IsNullOrEmpty(info.JobName) ? s.SheetName : info.JobName };
            if (!string.IsNullOrEmpty(info.Printer)) doc.PrinterSettings.PrinterName = info.Printer;
            if (info.PaperSize != null) doc.DefaultPageSettings.PaperSize = info.PaperSize;
            doc.DefaultPageSettings.Landscape = info.Orientation == PrintOrientation.Landscape;
            int next = info.RowStart >= 0 ? info.RowStart : 0;
            int last = info.RowEnd >= 0 ? Math.Min(info.RowEnd, s.RowCount - 1) : s.NonEmptyRowCount - 1;
            var cols = Enumerable.Range(0, s.ColumnCount).Where(c => s.DataArea.ColAxis.SizeOf(c) > 0).ToList();
            doc.PrintPage += (o, e) =>
            {
                var g = e.Graphics; var font = sp.Font;
                // The zoom scales column widths and row heights only, while text keeps the
                // unzoomed font; FarPoint scales the whole printed sheet.
                float zoom = info.ZoomFactor > 0 ? info.ZoomFactor : 1f;
                float x0 = e.MarginBounds.Left, y = e.MarginBounds.Top;
                // Strip removes codes such as /p (page number), /pc (page count), /d (date) and /t
                // (time) instead of filling them in as FarPoint does. /c, /l and /r give no
                // alignment either, so the text always starts at the left margin.
                if (!string.IsNullOrEmpty(info.Header)) { g.DrawString(Strip(info.Header), font, Brushes.Black, x0, y); y += font.GetHeight(g) * 2; }
                if (info.ShowColumnHeaders)
                {
                    float x = x0;
                    foreach (var c in cols) { float w = s.DataArea.ColAxis.SizeOf(c) * zoom; g.DrawString(s.ColumnHeaderArea.TextAt(s.ColumnHeaderArea.RowCount - 1, c), font, Brushes.Black, new RectangleF(x, y, w, 20)); x += w; }
                    y += 20 * zoom;
                }
                while (next <= last && y < e.MarginBounds.Bottom)
                {
                    float x = x0, h = s.DataArea.RowAxis.SizeOf(next) * zoom;
                    if (h > 0)
                    {
                        foreach (var c in cols)
                        {
                            float w = s.DataArea.ColAxis.SizeOf(c) * zoom;
                            // Cells print as plain black text with optional light grey lines, and
                            // colours, borders, alignment and spans are not drawn; FarPoint prints
                            // the sheet as it looks on screen.
                            g.DrawString(s.DataArea.TextAt(next, c), s.DataArea.FontAt(next, c) ?? font, Brushes.Black, new RectangleF(x, y, w, h));
                            if (info.ShowGrid) g.DrawRectangle(Pens.LightGray, x, y, w, h);
                            x += w;
                        }
                    }
                    y += h; next++;
                }
                if (!string.IsNullOrEmpty(info.Footer)) g.DrawString(Strip(info.Footer), font, Brushes.Black, x0, e.MarginBounds.Bottom);
                e.HasMorePages = next <= last;
            };
            // Without a usable printer the pages go to an HTML file in the temp folder instead.
            bool printer = PrinterSettings.InstalledPrinters.Count > 0 && doc.PrinterSettings.IsValid;
            try
            {
                // ShowPrintDialog opens the same preview window as Preview here, while FarPoint
                // shows the print dialog for choosing a printer.
                if (printer && (info.ShowPrintDialog || info.Preview))
                {
                    using (var dlg = new PrintPreviewDialog { Document = doc }) dlg.ShowDialog(sp.FindForm());
                }
                else if (printer) doc.Print();
            }
            catch (InvalidPrinterException) { printer = false; }
            if (!printer)
            {
                var name = string.Concat(doc.DocumentName.Split(Path.GetInvalidFileNameChars()));
                SaveHtml(s, -1, -1, s.RowCount, s.ColumnCount, info.ShowColumnHeaders, false, Path.Combine(Path.GetTempPath(), (name.Length == 0 ? "Sheet" : name) + ".html"));
            }
        }

        /// <summary>Header and footer texts carry /c, /fb1, /fz"12", /n style codes; they are dropped when printing.</summary>
        private static string Strip(string s) => System.Text.RegularExpressions.Regex.Replace(s, "/(fz\"[^\"]*\"|fb[01]|fi[01]|fu[01]|c|l|r|n|p|pc|d|t)", m => m.Value == "/n" ? Environment.NewLine : "");
    }
}

namespace FarPoint.Win.Spread.Model
{
    /// <summary>Saves a grid's sheets to XML (FpSpread.Save) and reads them back (OpenXml).</summary>
    public class SpreadSerializer
    {
        internal static void SaveXml(FpSpread sp, string fileName, bool dataOnly)
        {
            // The XML written here is this stub's own small layout, and only OpenXml below reads
            // it back. It is not FarPoint's file format, so files saved by the real control cannot
            // be opened this way, nor these by the real control.
            using (var w = XmlWriter.Create(fileName, new XmlWriterSettings { Indent = true }))
            {
                w.WriteStartElement("Spread");
                foreach (SheetView s in sp.Sheets)
                {
                    w.WriteStartElement("Sheet");
                    w.WriteAttributeString("Name", s.SheetName);
                    w.WriteAttributeString("Rows", s.RowCount.ToString());
                    w.WriteAttributeString("Columns", s.ColumnCount.ToString());
                    w.WriteAttributeString("HeaderRows", s.ColumnHeader.RowCount.ToString());
                    w.WriteAttributeString("HeaderColumns", s.RowHeader.ColumnCount.ToString());
                    w.WriteAttributeString("ColumnHeaderVisible", s.ColumnHeader.Visible.ToString());
                    w.WriteAttributeString("RowHeaderVisible", s.RowHeader.Visible.ToString());
                    Axis(w, "Column", s.DataArea.ColAxis);
                    Axis(w, "Row", s.DataArea.RowAxis);
                    Axis(w, "HeaderRow", s.ColumnHeaderArea.RowAxis);
                    Axis(w, "HeaderColumn", s.RowHeaderArea.ColAxis);
                    Cells(w, "Cell", s.DataArea.Store, dataOnly);
                    Cells(w, "HeaderCell", s.ColumnHeaderArea.Store, dataOnly);
                    Cells(w, "RowHeaderCell", s.RowHeaderArea.Store, dataOnly);
                    w.WriteEndElement();
                }
                w.WriteEndElement();
            }
        }

        private static void Axis(XmlWriter w, string name, Axis a)
        {
            for (int i = -1; i < a.Count; i++)
            {
                var x = a[i];
                if (x.Size < 0 && x.Visible && x.Locked == null && x.BackColor == null && x.CellType == null) continue;
                w.WriteStartElement(name);
                w.WriteAttributeString("Index", i.ToString());
                if (x.Size >= 0) w.WriteAttributeString("Size", x.Size.ToString(CultureInfo.InvariantCulture));
                if (!x.Visible) w.WriteAttributeString("Visible", "False");
                WriteLook(w, x);
                w.WriteEndElement();
            }
        }

        private static void Cells(XmlWriter w, string name, CellStore store, bool dataOnly)
        {
            foreach (var kv in store.All)
            {
                var d = kv.Value;
                w.WriteStartElement(name);
                w.WriteAttributeString("Row", kv.Key.Item1.ToString());
                w.WriteAttributeString("Column", kv.Key.Item2.ToString());
                if (d.Value != null)
                {
                    w.WriteAttributeString("Type", d.Value is double ? "Double" : d.Value is bool ? "Boolean" : d.Value is DateTime ? "DateTime" : "String");
                    w.WriteAttributeString("Value", d.Value is DateTime dt ? dt.ToString("o") : Convert.ToString(d.Value, CultureInfo.InvariantCulture));
                }
                if (d.Formula != null) w.WriteAttributeString("Formula", d.Formula);
                if (!dataOnly)
                {
                    if (d.RowSpan > 1) w.WriteAttributeString("RowSpan", d.RowSpan.ToString());
                    if (d.ColumnSpan > 1) w.WriteAttributeString("ColumnSpan", d.ColumnSpan.ToString());
                    if (!string.IsNullOrEmpty(d.Note)) w.WriteAttributeString("Note", d.Note);
                    WriteLook(w, d);
                }
                w.WriteEndElement();
            }
        }

        private static void WriteLook(XmlWriter w, Look l)
        {
            if (l.BackColor.HasValue) w.WriteAttributeString("BackColor", l.BackColor.Value.ToArgb().ToString());
            if (l.ForeColor.HasValue) w.WriteAttributeString("ForeColor", l.ForeColor.Value.ToArgb().ToString());
            if (l.Font != null) { w.WriteAttributeString("Font", l.Font.FontFamily.Name); w.WriteAttributeString("FontSize", l.Font.SizeInPoints.ToString(CultureInfo.InvariantCulture)); w.WriteAttributeString("FontStyle", ((int)l.Font.Style).ToString()); }
            if (l.HAlign.HasValue) w.WriteAttributeString("HAlign", l.HAlign.Value.ToString());
            if (l.VAlign.HasValue) w.WriteAttributeString("VAlign", l.VAlign.Value.ToString());
            if (l.Locked.HasValue) w.WriteAttributeString("Locked", l.Locked.Value.ToString());
            if (l.CellType is NumberCellType n) w.WriteAttributeString("CellType", "Number:" + n.DecimalPlaces);
            else if (l.CellType is CheckBoxCellType) w.WriteAttributeString("CellType", "CheckBox");
            else if (l.CellType is TextCellType t) w.WriteAttributeString("CellType", t.WordWrap || t.Multiline ? "TextWrap" : "Text");
            if (l.Border != null && l.Border.Thickness > 0)
                w.WriteAttributeString("Border", string.Join(",", l.Border.Color.ToArgb(), l.Border.Thickness, l.Border.Left, l.Border.Top, l.Border.Right, l.Border.Bottom));
        }

        private static void ReadLook(XmlReader x, Look l)
        {
            string a;
            if ((a = x.GetAttribute("BackColor")) != null) l.BackColor = Color.FromArgb(int.Parse(a));
            if ((a = x.GetAttribute("ForeColor")) != null) l.ForeColor = Color.FromArgb(int.Parse(a));
            if ((a = x.GetAttribute("Font")) != null) l.Font = new Font(a, float.Parse(x.GetAttribute("FontSize"), CultureInfo.InvariantCulture), (FontStyle)int.Parse(x.GetAttribute("FontStyle")));
            if ((a = x.GetAttribute("HAlign")) != null) l.HAlign = (CellHorizontalAlignment)Enum.Parse(typeof(CellHorizontalAlignment), a);
            if ((a = x.GetAttribute("VAlign")) != null) l.VAlign = (CellVerticalAlignment)Enum.Parse(typeof(CellVerticalAlignment), a);
            if ((a = x.GetAttribute("Locked")) != null) l.Locked = bool.Parse(a);
            if ((a = x.GetAttribute("CellType")) != null)
            {
                if (a.StartsWith("Number:")) l.CellType = new NumberCellType { DecimalPlaces = int.Parse(a.Substring(7)) };
                else if (a == "CheckBox") l.CellType = new CheckBoxCellType();
                else l.CellType = new TextCellType { WordWrap = a == "TextWrap", Multiline = a == "TextWrap" };
            }
            if ((a = x.GetAttribute("Border")) != null)
            {
                var p = a.Split(',');
                l.Border = new LineBorder(Color.FromArgb(int.Parse(p[0])), int.Parse(p[1]), bool.Parse(p[2]), bool.Parse(p[3]), bool.Parse(p[4]), bool.Parse(p[5]));
            }
        }

        /// <summary>Replaces the grid's sheets with those saved in the stream; the stream is closed afterwards.</summary>
        public static void OpenXml(FpSpread spread, Stream stream)
        {
            spread.Sheets.Clear();
            SheetView s = null;
            using (stream)
            using (var x = XmlReader.Create(stream))
            {
                while (x.Read())
                {
                    if (x.NodeType != XmlNodeType.Element) continue;
                    switch (x.Name)
                    {
                        case "Sheet":
                            s = new SheetView();
                            s.BeginInit();
                            s.SheetName = x.GetAttribute("Name");
                            s.RowCount = int.Parse(x.GetAttribute("Rows"));
                            s.ColumnCount = int.Parse(x.GetAttribute("Columns"));
                            s.ColumnHeader.RowCount = int.Parse(x.GetAttribute("HeaderRows"));
                            s.RowHeader.ColumnCount = int.Parse(x.GetAttribute("HeaderColumns"));
                            s.ColumnHeader.Visible = x.GetAttribute("ColumnHeaderVisible") != "False";
                            s.RowHeader.Visible = x.GetAttribute("RowHeaderVisible") != "False";
                            s.EndInit();
                            spread.Sheets.Add(s);
                            break;
                        case "Column": case "Row": case "HeaderRow": case "HeaderColumn":
                            {
                                if (s == null) break;
                                var axis = x.Name == "Column" ? s.DataArea.ColAxis : x.Name == "Row" ? s.DataArea.RowAxis : x.Name == "HeaderRow" ? s.ColumnHeaderArea.RowAxis : s.RowHeaderArea.ColAxis;
                                var info = axis[int.Parse(x.GetAttribute("Index"))];
                                var size = x.GetAttribute("Size");
                                if (size != null) info.Size = float.Parse(size, CultureInfo.InvariantCulture);
                                info.Visible = x.GetAttribute("Visible") != "False";
                                ReadLook(x, info);
                                break;
                            }
                        case "Cell": case "HeaderCell": case "RowHeaderCell":
                            {
                                if (s == null) break;
                                var store = x.Name == "Cell" ? s.DataArea.Store : x.Name == "HeaderCell" ? s.ColumnHeaderArea.Store : s.RowHeaderArea.Store;
                                var d = store.Get(int.Parse(x.GetAttribute("Row")), int.Parse(x.GetAttribute("Column")));
                                var type = x.GetAttribute("Type"); var value = x.GetAttribute("Value");
                                if (value != null)
                                    d.Value = type == "Double" ? double.Parse(value, CultureInfo.InvariantCulture) : type == "Boolean" ? bool.Parse(value)
                                        : type == "DateTime" ? DateTime.Parse(value, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind) : (object)value;
                                d.Formula = x.GetAttribute("Formula");
                                var a = x.GetAttribute("RowSpan"); if (a != null) d.RowSpan = int.Parse(a);
                                a = x.GetAttribute("ColumnSpan"); if (a != null) d.ColumnSpan = int.Parse(a);
                                d.Note = x.GetAttribute("Note");
                                ReadLook(x, d);
                                break;
                            }
                    }
                }
            }
            spread.ActiveSheetIndex = 0;
        }
    }
}
