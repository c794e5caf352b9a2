// Replacement for the FarPoint Spread grid: event arguments, skins, grid lines, tips, print settings and
// the sheet collection, written from the calls 005_BrivoTra makes.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;

namespace FarPoint.Win.Spread
{
    /// <summary>What an event handler sees of the grid that raised it.</summary>
    public class SpreadView
    {
        internal readonly FpSpread Spread;
        internal SpreadView(FpSpread s) { Spread = s; }
        public TipAppearance TextTipAppearance { get => Spread.TextTipAppearance; set => Spread.TextTipAppearance = value; }
        public SheetView Sheet => Spread.ActiveSheet;
    }

    public class EditorNotifyEventArgs : EventArgs
    {
        public SpreadView View { get; }
        public Control EditingControl { get; }
        public int Row { get; }
        public int Column { get; }
        public EditorNotifyEventArgs(SpreadView view, Control editingControl, int row, int column) { View = view; EditingControl = editingControl; Row = row; Column = column; }
    }

    public class CellClickEventArgs : EventArgs
    {
        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
        public MouseButtons Button { get; }
        public bool ColumnHeader { get; }
        public bool RowHeader { get; }
        public bool Cancel { get; set; }
        public CellClickEventArgs(SpreadView view, int row, int column, MouseButtons button, bool columnHeader, bool rowHeader)
        { View = view; Row = row; Column = column; Button = button; ColumnHeader = columnHeader; RowHeader = rowHeader; }
    }

    public class AdvanceEventArgs : EventArgs
    {
        public bool AdvanceNext { get; }
        public AdvanceEventArgs(bool advanceNext) { AdvanceNext = advanceNext; }
    }

    public class SheetViewEventArgs : EventArgs
    {
        public SheetView View { get; }
        public int Row { get; }
        public int Column { get; }
        public SheetViewEventArgs(SheetView view, int row, int column) { View = view; Row = row; Column = column; }
    }

    public class ChangeEventArgs : EventArgs
    {
        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
        public ChangeEventArgs(SpreadView view, int row, int column) { View = view; Row = row; Column = column; }
    }

    public class AutoFilteredColumnEventArgs : EventArgs
    {
        public SheetView Sheet { get; }
        public int Column { get; }
        public string FilterString { get; }
        public AutoFilteredColumnEventArgs(SheetView sheet, int column, string filterString) { Sheet = sheet; Column = column; FilterString = filterString; }
    }

    public class TextTipFetchEventArgs : EventArgs
    {
        public SpreadView View { get; }
        public int Row { get; }
        public int Column { get; }
        public bool ShowTip { get; set; }
        public string TipText { get; set; }
        public TextTipFetchEventArgs(SpreadView view, int row, int column, string tipText) { View = view; Row = row; Column = column; TipText = tipText; ShowTip = !string.IsNullOrEmpty(tipText); }
    }

    public class SelectionChangedEventArgs : EventArgs
    {
        public SheetView View { get; }
        public CellRange Range { get; }
        public SelectionChangedEventArgs(SheetView view, CellRange range) { View = view; Range = range; }
    }

    public class SubEditorOpeningEventArgs : EventArgs
    {
        public SpreadView View { get; }
        public Control SubEditor { get; }
        public int Row { get; }
        public int Column { get; }
        public bool Cancel { get; set; }
        public SubEditorOpeningEventArgs(SpreadView view, Control subEditor, int row, int column) { View = view; SubEditor = subEditor; Row = row; Column = column; }
    }

    public class SubEditorClosedEventArgs : EventArgs
    {
        public SpreadView View { get; }
        public Control SubEditor { get; }
        public int Row { get; }
        public int Column { get; }
        public SubEditorClosedEventArgs(SpreadView view, Control subEditor, int row, int column) { View = view; SubEditor = subEditor; Row = row; Column = column; }
    }

    /// <summary>Colours and font of the tip shown over a cell.</summary>
    public class TipAppearance
    {
        public Color BackColor { get; set; } = SystemColors.Info;
        public Color ForeColor { get; set; } = SystemColors.InfoText;
        public Font Font { get; set; }
    }

    public class GridLine
    {
        public GridLineType Type { get; }
        public Color Color { get; }
        public Color HighlightColor { get; }
        public Color ShadowColor { get; }
        public GridLine() : this(GridLineType.Flat, Color.LightGray) { }
        public GridLine(GridLineType type) : this(type, Color.LightGray) { }
        public GridLine(GridLineType type, Color color) : this(type, color, SystemColors.ControlLightLight, color) { }
        public GridLine(GridLineType type, Color color, Color highlightColor, Color shadowColor) { Type = type; Color = color; HighlightColor = highlightColor; ShadowColor = shadowColor; }
    }

    /// <summary>A set of sheet colours and grid lines applied at once through SheetView.ActiveSkin.</summary>
    public class SheetSkin
    {
        public string Name { get; }
        public Color BackColor { get; }
        public Color CellBackColor { get; }
        public Color CellForeColor { get; }
        public Color GridLineColor { get; }
        public GridLines GridLines { get; }
        public Color HeaderBackColor { get; }
        public Color HeaderForeColor { get; }
        public Color SelectionBackColor { get; }
        public Color SelectionForeColor { get; }
        public Color EvenRowBackColor { get; }
        public Color OddRowBackColor { get; }
        public bool ShowColumnHeader { get; }
        public bool ShowRowHeader { get; }
        public bool FlatColumnHeader { get; }
        public bool FlatRowHeader { get; }
        public bool FlatCorner { get; }

        public SheetSkin(string name, Color backColor, Color cellBackColor, Color cellForeColor, Color gridLineColor, GridLines gridLines,
            Color headerBackColor, Color headerForeColor, Color selectionBackColor, Color selectionForeColor, Color evenRowBackColor, Color oddRowBackColor,
            bool showColumnHeader, bool showRowHeader, bool flatColumnHeader, bool flatRowHeader, bool flatCorner)
        {
            Name = name; BackColor = backColor; CellBackColor = cellBackColor; CellForeColor = cellForeColor; GridLineColor = gridLineColor; GridLines = gridLines;
            HeaderBackColor = headerBackColor; HeaderForeColor = headerForeColor; SelectionBackColor = selectionBackColor; SelectionForeColor = selectionForeColor;
            EvenRowBackColor = evenRowBackColor; OddRowBackColor = oddRowBackColor;
            ShowColumnHeader = showColumnHeader; ShowRowHeader = showRowHeader; FlatColumnHeader = flatColumnHeader; FlatRowHeader = flatRowHeader; FlatCorner = flatCorner;
        }
    }

    public class PrintMargin
    {
        public int Left { get; set; }
        public int Top { get; set; }
        public int Right { get; set; }
        public int Bottom { get; set; }
        public int Header { get; set; }
        public int Footer { get; set; }
    }

    /// <summary>Print settings of a sheet, used by FpSpread.PrintSheet.</summary>
    public class PrintInfo
    {
        public string JobName { get; set; } = "";
        public string Header { get; set; } = "";
        public string Footer { get; set; } = "";
        public string Printer { get; set; } = "";
        public bool BestFitCols { get; set; }
        public bool Preview { get; set; }
        public bool ShowPrintDialog { get; set; }
        public PrintMargin Margin { get; set; } = new PrintMargin();
        public PaperSize PaperSize { get; set; }
        public PrintOrientation Orientation { get; set; }
        public bool UseSmartPrint { get; set; }
        public bool ShowShadows { get; set; }
        public bool ShowColumnHeaders { get; set; } = true;
        public bool ShowRowHeaders { get; set; } = true;
        public bool ShowBorder { get; set; } = true;
        public bool ShowGrid { get; set; } = true;
        public bool ShowColor { get; set; } = true;
        public bool UseMax { get; set; }
        public PrintType PrintType { get; set; }
        public int PageStart { get; set; } = 1;
        public int PageEnd { get; set; } = -1;
        public int RowStart { get; set; } = -1;
        public int RowEnd { get; set; } = -1;
        public float ZoomFactor { get; set; } = 1f;
        public Centering Centering { get; set; }
    }

    /// <summary>The sheets of a grid.</summary>
    public class SheetViewCollection : IEnumerable
    {
        private readonly FpSpread _owner;
        private readonly List<SheetView> _items = new List<SheetView>();
        internal SheetViewCollection(FpSpread owner) { _owner = owner; }

        public SheetView this[int index] => _items[index];
        public int Count => _items.Count;

        public void Add(SheetView sheet)
        {
            if (sheet == null) return;
            sheet.Owner = _owner; _items.Add(sheet); _owner.SheetsChanged();
        }

        public void AddRange(SheetView[] sheets) { foreach (var s in sheets) Add(s); }
        public void Clear() { _items.Clear(); _owner.SheetsChanged(); }
        public void Remove(SheetView sheet) { _items.Remove(sheet); _owner.SheetsChanged(); }
        public int IndexOf(SheetView sheet) => _items.IndexOf(sheet);
        public IEnumerator GetEnumerator() => _items.GetEnumerator();
    }
}
