// Replacement for the FarPoint Spread grid: the enums the program sets, written from its calls.
using System;

namespace FarPoint.Win.Spread
{
    public enum CellHorizontalAlignment { General, Left, Center, Right, Far }
    public enum CellVerticalAlignment { General, Top, Center, Bottom }
    public enum ScrollBarPolicy { AsNeeded, Always, Never }
    [Flags] public enum ButtonDrawModes { Always = 0, CurrentCell = 1, CurrentColumn = 2, CurrentRow = 4, AlwaysPrimaryButton = 8 }
    public enum TextTipPolicy { Off, Floating, Fixed, FixedFocusOnly }
    public enum OperationMode { Normal, ReadOnly, RowMode, SingleSelect, MultiSelect, ExtendedSelect }
    public enum PrintOrientation { Auto, Portrait, Landscape }
    public enum SelectionStyles { None, SelectionColors, SelectionRenderer, Both }
    public enum PrintType { All, CurrentPage, PageRange }
    public enum HeaderAutoText { Blank, Numbers, Letters }
    [Flags] public enum Centering { None = 0, Horizontal = 1, Vertical = 2, Both = 3 }
    [Flags] public enum GridLines { None = 0, Horizontal = 1, Vertical = 2, Both = 3 }
    public enum GridLineType { None, Flat, Raised, Lowered }
}

namespace FarPoint.Win.Spread.Model
{
    public enum ReferenceStyle { A1, R1C1 }
    public enum MergePolicy { None, Restricted, Always }
    public enum SelectionUnit { Cell, Row, Column }
    public enum SelectionPolicy { Single, Range, MultiRange }
    public enum IncludeHeaders { None, ColumnHeadersCustomOnly, RowHeadersCustomOnly, BothCustomOnly }
}

namespace FarPoint.Win.Spread.CellType
{
    public enum DateTimeFormat { ShortDate, LongDate, TimeOnly, ShortDateWithTime, UserDefined }
    public enum CharacterSet { Ascii, AlphaNumeric, Alpha, Numeric }
    public enum DateTimeEditorValue { DateTime, String }
}
