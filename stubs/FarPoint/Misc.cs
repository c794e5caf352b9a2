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
    }

    public class EditorNotifyEventArgs : EventArgs
    {
        public int Row { get; }
        public int Column { get; }
        public EditorNotifyEventArgs(int row, int column) { Row = row; Column = column; }
    }

    public class CellClickEventArgs : EventArgs
    {
        public int Row { get; }
        public int Column { get; }
        public CellClickEventArgs(int row, int column) { Row = row; Column = column; }
    }

    public class AdvanceEventArgs : EventArgs
    {
        public bool AdvanceNext { get; }
        public AdvanceEventArgs(bool advanceNext) { AdvanceNext = advanceNext; }
    }

    public class SheetViewEventArgs : EventArgs
    {
        public int Row { get; }
        public int Column { get; }
        public SheetViewEventArgs(int row, int column) { Row = row; Column = column; }
    }

    public class ChangeEventArgs : EventArgs
    {
        public int Row { get; }
        public int Column { get; }
        public ChangeEventArgs(int row, int column) { Row = row; Column = column; }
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
        public int Column { get; }
        public bool ShowTip { get; set; }
        public string TipText { get; set; }
        public TextTipFetchEventArgs(SpreadView view, int column, string tipText) { View = view; Column = column; TipText = tipText; ShowTip = !string.IsNullOrEmpty(tipText); }
    }

    public class SelectionChangedEventArgs : EventArgs
    {
    }

    public class SubEditorOpeningEventArgs : EventArgs
    {
        public Control SubEditor { get; }
        public int Column { get; }
        public SubEditorOpeningEventArgs(Control subEditor, int column) { SubEditor = subEditor; Column = column; }
    }

    public class SubEditorClosedEventArgs : EventArgs
    {
        public Control SubEditor { get; }
        public int Row { get; }
        public int Column { get; }
        public SubEditorClosedEventArgs(Control subEditor, int row, int column) { SubEditor = subEditor; Row = row; Column = column; }
    }

    /// <summary>Colours and font of the tip shown over a cell.</summary>
    public class TipAppearance
    {
        public Color BackColor { get; set; } = SystemColors.Info;
        public Color ForeColor { get; set; } = SystemColors.InfoText;
        public Font Font { get; set; }
    }

    /// <summary>A grid line; the grid draws its type and colour (highlight and shadow colours are kept as given).</summary>
    public class GridLine
    {
        internal readonly GridLineType Type;
        internal readonly Color Color, HighlightColor, ShadowColor;
        public GridLine() : this(GridLineType.Flat, Color.LightGray) { }
        public GridLine(GridLineType type) : this(type, Color.LightGray) { }
        public GridLine(GridLineType type, Color color) : this(type, color, SystemColors.ControlLightLight, color) { }
        public GridLine(GridLineType type, Color color, Color highlightColor, Color shadowColor) { Type = type; Color = color; HighlightColor = highlightColor; ShadowColor = shadowColor; }
    }

    /// <summary>A set of sheet colours and grid lines applied at once through SheetView.ActiveSkin.</summary>
    public class SheetSkin
    {
        internal readonly string Name;
        internal readonly Color BackColor;
        internal readonly Color CellBackColor;
        internal readonly Color CellForeColor;
        internal readonly Color GridLineColor;
        internal readonly GridLines GridLines;
        internal readonly Color HeaderBackColor;
        internal readonly Color HeaderForeColor;
        internal readonly Color SelectionBackColor;
        internal readonly Color SelectionForeColor;
        internal readonly Color EvenRowBackColor;
        internal readonly Color OddRowBackColor;
        internal readonly bool ShowColumnHeader;
        internal readonly bool ShowRowHeader;
        internal readonly bool FlatColumnHeader;
        internal readonly bool FlatRowHeader;
        internal readonly bool FlatCorner;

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
        internal int IndexOf(SheetView sheet) => _items.IndexOf(sheet);
        public IEnumerator GetEnumerator() => _items.GetEnumerator();
    }
}
