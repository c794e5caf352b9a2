// Replacement for the FarPoint Spread grid: cell types, written from the calls 005_BrivoTra makes.
// A cell type turns a cell's Value into its Text and back, and tells the grid which editor to open.
using System;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using FarPoint.Win;

namespace FarPoint.Win.Spread.CellType
{
    /// <summary>Base of the cell types: formats a value and parses typed text.</summary>
    public abstract class BaseCellType
    {
        internal virtual string Format(object value)
        {
            if (value == null || value is DBNull) return "";
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        internal virtual object Parse(string text) => string.IsNullOrEmpty(text) ? null : text;

        internal virtual bool ReadOnlyType => false;
    }

    public class TextCellType : BaseCellType
    {
        public bool Multiline { get; set; }
        public bool WordWrap { get; set; }
        public TextOrientation TextOrientation { get; set; }
        public Picture BackgroundImage { get; set; }
        public int MaxLength { get; set; } = 255;
        public CharacterCasing CharacterCasing { get; set; }
        public CharacterSet CharacterSet { get; set; }
        public string NullDisplay { get; set; }
        public bool ReadOnly { get; set; }
        internal override bool ReadOnlyType => ReadOnly;

        internal override string Format(object value)
        {
            if ((value == null || value is DBNull) && NullDisplay != null) return NullDisplay;
            return base.Format(value);
        }

        internal override object Parse(string text)
        {
            if (text == null) return null;
            if (CharacterCasing == CharacterCasing.Upper) text = text.ToUpper();
            else if (CharacterCasing == CharacterCasing.Lower) text = text.ToLower();
            if (MaxLength > 0 && text.Length > MaxLength) text = text.Substring(0, MaxLength);
            return text.Length == 0 ? null : text;
        }
    }

    public class NumberCellType : BaseCellType
    {
        public int DecimalPlaces { get; set; } = 2;
        public double MinimumValue { get; set; } = -99999999999999.0;
        public double MaximumValue { get; set; } = 99999999999999.0;
        public bool FixedPoint { get; set; } = true;
        public string Separator { get; set; } = ",";
        public bool ShowSeparator { get; set; }
        public string DecimalSeparator { get; set; } = ".";
        public TextOrientation TextOrientation { get; set; }

        internal static bool TryNumber(object value, out double d)
        {
            d = 0;
            if (value == null || value is DBNull) return false;
            if (value is bool b) { d = b ? 1 : 0; return true; }
            if (value is IConvertible && !(value is string) && !(value is DateTime)) { d = Convert.ToDouble(value, CultureInfo.InvariantCulture); return true; }
            var s = Convert.ToString(value, CultureInfo.InvariantCulture).Trim().Replace(",", "");
            return double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out d);
        }

        internal override string Format(object value)
        {
            if (!TryNumber(value, out var d)) return base.Format(value);
            var nfi = (NumberFormatInfo)CultureInfo.InvariantCulture.NumberFormat.Clone();
            nfi.NumberDecimalSeparator = string.IsNullOrEmpty(DecimalSeparator) ? "." : DecimalSeparator;
            nfi.NumberGroupSeparator = string.IsNullOrEmpty(Separator) ? "," : Separator;
            string fmt = (ShowSeparator ? "#,0" : "0") + (DecimalPlaces > 0 ? "." + new string(FixedPoint ? '0' : '#', DecimalPlaces) : "");
            return d.ToString(fmt, nfi);
        }

        internal override object Parse(string text)
        {
            if (string.IsNullOrWhiteSpace(text)) return null;
            var s = text.Trim();
            if (!string.IsNullOrEmpty(Separator)) s = s.Replace(Separator, "");
            if (!string.IsNullOrEmpty(DecimalSeparator) && DecimalSeparator != ".") s = s.Replace(DecimalSeparator, ".");
            if (double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out var d))
                return Math.Max(MinimumValue, Math.Min(MaximumValue, Math.Round(d, Math.Max(0, Math.Min(15, DecimalPlaces)))));
            return null;
        }
    }

    public class PercentCellType : NumberCellType
    {
        internal override string Format(object value) => TryNumber(value, out var d) ? (d * 100).ToString("0." + new string('0', Math.Max(0, DecimalPlaces)), CultureInfo.InvariantCulture) + "%" : base.Format(value);
        internal override object Parse(string text)
        {
            var v = base.Parse(text == null ? null : text.Replace("%", ""));
            return v is double d ? d / 100 : v;
        }
    }

    public class DateTimeCellType : BaseCellType
    {
        public Calendar Calendar { get; set; }
        public Font CalendarDayFont { get; set; }
        public Color CalendarSurroundingDaysColor { get; set; }
        public DateTime DateDefault { get; set; } = DateTime.Today;
        public DateTime TimeDefault { get; set; } = DateTime.Today;
        public DateTimeFormat DateTimeFormat { get; set; }
        public string UserDefinedFormat { get; set; }
        public DateTime MinimumDate { get; set; } = DateTime.MinValue;
        public DateTimeEditorValue EditorValue { get; set; }

        internal string Pattern
        {
            get
            {
                // Dates are formatted and read with fixed day-first patterns under the invariant
                // culture, so ShortDate, LongDate and the time formats ignore the current culture
                // in this stub, whereas FarPoint Spread takes these formats from the culture's own
                // date and time patterns.
                switch (DateTimeFormat)
                {
                    case DateTimeFormat.UserDefined: return string.IsNullOrEmpty(UserDefinedFormat) ? "dd/MM/yyyy" : UserDefinedFormat;
                    case DateTimeFormat.TimeOnly: return "HH:mm:ss";
                    case DateTimeFormat.LongDate: return "dd MMMM yyyy";
                    case DateTimeFormat.ShortDateWithTime: return "dd/MM/yyyy HH:mm:ss";
                    default: return "dd/MM/yyyy";
                }
            }
        }

        internal override string Format(object value)
        {
            if (value is DateTime dt) return dt.ToString(Pattern, CultureInfo.InvariantCulture);
            return base.Format(value);
        }

        internal override object Parse(string text)
        {
            if (string.IsNullOrWhiteSpace(text)) return null;
            if (DateTime.TryParseExact(text.Trim(), Pattern, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out var d)) return d;
            if (DateTime.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, out d)) return d;
            return text;
        }
    }

    public class ComboBoxCellType : BaseCellType
    {
        public ButtonAlign ButtonAlign { get; set; }
        public string[] Items { get; set; } = new string[0];
        public bool Editable { get; set; }
        /// <summary>A list box (or combo box) whose items are offered instead of Items.</summary>
        public Control ListControl { get; set; }
        public Picture BackgroundImage { get; set; }
        public CharacterCasing CharacterCasing { get; set; }
        public int ListWidth { get; set; }
        public int MaxDrop { get; set; } = 8;

        internal string[] ListItems()
        {
            System.Collections.IList src = null;
            if (ListControl is ListBox lb) src = lb.Items;
            else if (ListControl is ComboBox cb) src = cb.Items;
            if (src == null) return Items ?? new string[0];
            var a = new string[src.Count];
            for (int i = 0; i < a.Length; i++) a[i] = Convert.ToString(src[i]);
            return a;
        }
    }

    public class MultiColumnComboBoxCellType : BaseCellType
    {
        public int ListWidth { get; set; }
        public object DataSourceList { get; set; }
        public int ColumnEdit { get; set; }
    }

    /// <summary>Images a check box cell shows for its states.</summary>
    public class CheckBoxPicture
    {
        public Image True { get; set; }
    }

    public class CheckBoxCellType : BaseCellType
    {
        public CheckBoxPicture Picture { get; } = new CheckBoxPicture();

        internal static bool IsChecked(object value)
        {
            if (value == null || value is DBNull) return false;
            if (value is bool b) return b;
            if (NumberCellType.TryNumber(value, out var d)) return d != 0;
            var s = Convert.ToString(value).Trim();
            return s.Equals("True", StringComparison.OrdinalIgnoreCase) || s.Equals("Y", StringComparison.OrdinalIgnoreCase) || s.Equals("Yes", StringComparison.OrdinalIgnoreCase);
        }

        internal override string Format(object value) => value == null || value is DBNull ? "" : (IsChecked(value) ? "True" : "False");
        internal override object Parse(string text) => string.IsNullOrEmpty(text) ? null : (object)IsChecked(text);
    }

    public class ButtonCellType : BaseCellType
    {
        public string Text { get; set; } = "";
        public Color ButtonColor { get; set; } = SystemColors.Control;
        public Color ButtonColor2 { get; set; } = SystemColors.Control;
        public Color TextColor { get; set; } = SystemColors.ControlText;
        internal override string Format(object value) => value == null || value is DBNull ? Text : base.Format(value);
    }

    public class MaskCellType : BaseCellType
    {
        public string Mask { get; set; } = "";
        public string[] CustomMaskCharacters { get; set; }
    }

    public class ImageCellType : BaseCellType
    {
        public RenderStyle Style { get; set; }
        public Color TransparencyColor { get; set; }
        public int TransparencyTolerance { get; set; }
        internal override bool ReadOnlyType => true;
        internal override string Format(object value) => value is Image ? "" : base.Format(value);
    }
}
