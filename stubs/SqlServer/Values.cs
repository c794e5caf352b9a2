// Value conversions and the T-SQL functions the stand-in registers in SQLite. Datetimes are kept as
// 'yyyy-MM-dd HH:mm:ss.fff' text; strings given for datetimes are read month-day-year (us_english).
using System.Globalization;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn;

/// <summary>
/// Follows SQL Server's date and string functions in SQLite, but on bad input several paths here
/// return NULL or an empty string where SQL Server raises an error, as noted below.
/// </summary>
static class Values
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    public const string IsoFormat = "yyyy-MM-dd HH:mm:ss.fff";
    static readonly Regex IsoRx = new(@"^\d{4}-\d\d-\d\d( \d\d:\d\d(:\d\d(\.\d{1,3})?)?)?$");
    static readonly string[] Mdy = { "M/d/yyyy", "M/d/yyyy h:mm:ss tt", "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm tt", "M/d/yyyy H:mm", "M-d-yyyy", "M.d.yyyy",
        "yyyyMMdd", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-dd HH:mm",
        "MMM d yyyy", "MMM d, yyyy", "d MMM yyyy", "d-MMM-yyyy", "MMMM d yyyy", "MMMM d, yyyy", "d MMMM yyyy", "MMM d yyyy h:mmtt", "yyyy/MM/dd", "M/d/yy", "HH:mm:ss", "H:mm", "h:mm:ss tt" };
    static readonly string[] Dmy = { "d/M/yyyy", "d/M/yyyy H:mm:ss", "d/M/yyyy h:mm:ss tt", "d/M/yyyy H:mm", "d-M-yyyy", "d.M.yyyy", "d/M/yy" };

    // kept at SQL Server's datetime precision (1/300 s), so values read back and sent again compare equal
    public static string Iso(DateTime d)
    {
        double ms = d.TimeOfDay.TotalMilliseconds % 1000;
        var r = d.AddTicks(-d.Ticks % TimeSpan.TicksPerSecond).AddMilliseconds(Math.Round(Math.Round(ms * 0.3) / 0.3));
        return r.ToString(IsoFormat, Inv);
    }

    public static DateTime? ParseDate(object v, int style = 0)
    {
        if (v == null || v is DBNull) return null;
        if (v is DateTime dt) return dt;
        if (v is long or double) return new DateTime(1900, 1, 1).AddDays(Convert.ToDouble(v));
        var s = Regex.Replace(v.ToString().Trim(), @"\s+", " ");
        if (s == "") return new DateTime(1900, 1, 1);
        var fmts = style is 103 or 104 or 105 or 3 ? Dmy.Concat(Mdy.Skip(7)).ToArray() : Mdy;
        if (DateTime.TryParseExact(s, fmts, Inv, DateTimeStyles.AllowWhiteSpaces, out var r)) return r;
        return null;
    }

    static bool IsIso(object v) => v is string s && IsoRx.IsMatch(s);

    public static object ToType(object v, ColType t)
    {
        if (v == null || v is DBNull) return null;
        try
        {
            switch (t)
            {
                case ColType.BigInt: case ColType.Int: case ColType.SmallInt: case ColType.TinyInt:
                    if (v is long) return v;
                    if (v is double d) return (long)Math.Round(d);
                    if (v is string s0) return s0.Trim() == "" ? 0L : long.TryParse(s0.Trim(), NumberStyles.Any, Inv, out var l) ? l : (long)Math.Round(double.Parse(s0, Inv));
                    return Convert.ToInt64(v);
                case ColType.Bit:
                    if (v is string sb) return sb.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) || sb.Trim() == "1";
                    return Convert.ToDouble(v) != 0;
                case ColType.Float: return v is string sf ? (sf.Trim() == "" ? 0.0 : double.Parse(sf, Inv)) : Convert.ToDouble(v, Inv);
                case ColType.Decimal: case ColType.Money: return v is string sd ? (sd.Trim() == "" ? 0m : decimal.Parse(sd, NumberStyles.Float, Inv)) : Convert.ToDecimal(v, Inv);
                case ColType.DateTime: return ParseDate(v);
                case ColType.NVarChar: case ColType.NText: return Text(v);
                case ColType.VarBinary: return v as byte[] ?? System.Text.Encoding.UTF8.GetBytes(v.ToString());
            }
        }
        catch (FormatException) { return null; }
        catch (OverflowException) { return null; }
        catch (InvalidCastException) { return null; }
        catch (ArgumentOutOfRangeException) { return null; }
        return v;
    }

    public static string Text(object v) => v switch
    {
        null or DBNull => null,
        double d => d == Math.Floor(d) && Math.Abs(d) < 1e15 ? ((long)d).ToString(Inv) : d.ToString("R", Inv),
        byte[] b => "0x" + Convert.ToHexString(b),
        _ => Convert.ToString(v, Inv)
    };

    public static object Bind(object v) => v switch
    {
        null => DBNull.Value,
        DateTime d => Iso(d),
        bool b => b ? 1L : 0L,
        decimal m => (double)m,
        _ => v
    };

    // CONVERT(type, value[, style]) and CAST(value AS type)
    public static object TConvert(string type, object v, int style)
    {
        if (v == null || v is DBNull) return null;
        var m = Regex.Match(type.ToLowerInvariant(), @"^(\w+)(?:\s*\(\s*(\w+)\s*(?:,\s*(\d+))?\))?");
        string bt = m.Groups[1].Value; int len = int.TryParse(m.Groups[2].Value, out var n) ? n : bt.Contains("char") ? 30 : -1;
        switch (bt)
        {
            case "datetime": case "smalldatetime": case "date": case "datetime2":
                if (bt == "smalldatetime" && v is long hex && hex > 65535) return Iso(new DateTime(1900, 1, 1).AddDays(hex >> 16).AddMinutes(hex & 0xFFFF));
                var d = ParseDate(v, style);
                // An unparseable string gives NULL here, where SQL Server raises conversion error
                // 241.
                if (d == null) return null;
                return Iso(bt == "date" ? d.Value.Date : bt == "smalldatetime" ? new DateTime(d.Value.AddSeconds(30).Ticks / TimeSpan.TicksPerMinute * TimeSpan.TicksPerMinute) : d.Value);
            case "int": case "bigint": case "smallint": case "tinyint":
                if (v is string si) { si = si.Trim(); if (si == "") return 0L; if (long.TryParse(si, out var li)) return li; throw new SqlError(245, $"Conversion failed when converting the nvarchar value '{si}' to data type {bt}."); }
                return (long)Math.Truncate(Convert.ToDouble(v, Inv));
            case "float": case "real": case "money": case "numeric": case "decimal":
                {
                    double x = v is string sx ? (double.TryParse(sx.Trim(), NumberStyles.Float, Inv, out var dx) ? dx : throw new SqlError(8114, $"Error converting data type nvarchar to {bt}.")) : Convert.ToDouble(v, Inv);
                    // Money keeps every decimal digit here, whereas SQL Server rounds it to four
                    // places.
                    if (bt is "numeric" or "decimal") x = Math.Round(x, m.Groups[3].Success ? int.Parse(m.Groups[3].Value) : 0, MidpointRounding.AwayFromZero);
                    return x;
                }
            case "bit": return ToType(v, ColType.Bit) is true ? 1L : 0L;
            case "char": case "nchar": case "varchar": case "nvarchar": case "text": case "ntext":
                {
                    string s;
                    if (IsIso(v))
                    {
                        var d2 = ParseDate(v).Value;
                        // Styles not listed fall back to the style 0 form, whereas SQL Server
                        // formats others, such as 102, 104 and 121, in their own way.
                        s = style switch
                        {
                            101 => d2.ToString("MM/dd/yyyy", Inv), 103 => d2.ToString("dd/MM/yyyy", Inv), 107 => d2.ToString("MMM dd, yyyy", Inv),
                            108 => d2.ToString("HH:mm:ss", Inv), 105 => d2.ToString("dd-MM-yyyy", Inv), 112 => d2.ToString("yyyyMMdd", Inv),
                            120 => d2.ToString("yyyy-MM-dd HH:mm:ss", Inv), 1 => d2.ToString("MM/dd/yy", Inv), 3 => d2.ToString("dd/MM/yy", Inv),
                            _ => d2.ToString("MMM ", Inv) + d2.Day.ToString(Inv).PadLeft(2) + d2.ToString(" yyyy ", Inv) + d2.ToString("h:mmtt", Inv).PadLeft(7)
                        };
                    }
                    else s = Text(v);
                    if (len > 0 && s.Length > len) s = s.Substring(0, len);
                    if (len > 0 && (bt == "char" || bt == "nchar")) s = s.PadRight(len);
                    return s;
                }
        }
        return v;
    }

    static int Part(string p) => p.ToLowerInvariant() switch
    {
        "year" or "yy" or "yyyy" => 0, "quarter" or "qq" or "q" => 1, "month" or "mm" or "m" => 2, "dayofyear" or "dy" or "y" => 3,
        "day" or "dd" or "d" => 4, "week" or "wk" or "ww" => 5, "weekday" or "dw" => 6, "hour" or "hh" => 7, "minute" or "mi" or "n" => 8,
        "second" or "ss" or "s" => 9, "millisecond" or "ms" => 10, _ => throw new SqlError(155, $"'{p}' is not a recognized datepart option.")
    };

    static long DatePart(string p, DateTime d) => Part(p) switch
    {
        0 => d.Year, 1 => (d.Month - 1) / 3 + 1, 2 => d.Month, 3 => d.DayOfYear, 4 => d.Day, 5 => CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, DayOfWeek.Sunday),
        6 => (int)d.DayOfWeek + 1, 7 => d.Hour, 8 => d.Minute, 9 => d.Second, _ => d.Millisecond
    };

    public static void Register(SqliteConnection c)
    {
        c.CreateCollation("TSQL", (a, b) => string.Compare(a.TrimEnd(' '), b.TrimEnd(' '), StringComparison.OrdinalIgnoreCase));
        c.CreateFunction("tconv", (string t, object v) => TConvert(t, v, 0), isDeterministic: true);
        c.CreateFunction("tconv", (string t, object v, long style) => TConvert(t, v, (int)style), isDeterministic: true);
        c.CreateFunction("getdate", () => Iso(DateTime.Now), isDeterministic: false);
        c.CreateFunction("len", (object v) => v == null ? (long?)null : Text(v).TrimEnd(' ').Length, isDeterministic: true);
        // A negative length gives an empty string here and in tright, where SQL Server raises an
        // invalid-length error.
        c.CreateFunction("tleft", (object v, long n) => v == null ? null : Text(v).Substring(0, (int)Math.Clamp(n, 0, Text(v).Length)), isDeterministic: true);
        c.CreateFunction("tright", (object v, long n) => { if (v == null) return null; var s = Text(v); return s.Substring(s.Length - (int)Math.Clamp(n, 0, s.Length)); }, isDeterministic: true);
        c.CreateFunction("substring", (object v, long st, long n) =>
        {
            // A negative length yields an empty string, where SQL Server's SUBSTRING raises an
            // error.
            if (v == null) return null; var s = Text(v); long from = Math.Max(st, 1), to = Math.Min(st + n, s.Length + 1);
            return to <= from ? "" : s.Substring((int)from - 1, (int)(to - from));
        }, isDeterministic: true);
        c.CreateFunction("charindex", (object f, object v) => f == null || v == null ? (long?)null : Text(v).IndexOf(Text(f), StringComparison.OrdinalIgnoreCase) + 1, isDeterministic: true);
        c.CreateFunction("year", (object v) => (long?)ParseDate(v)?.Year, isDeterministic: true);
        c.CreateFunction("month", (object v) => (long?)ParseDate(v)?.Month, isDeterministic: true);
        c.CreateFunction("day", (object v) => (long?)ParseDate(v)?.Day, isDeterministic: true);
        c.CreateFunction("datepart", (string p, object v) => ParseDate(v) is DateTime d ? DatePart(p, d) : (long?)null, isDeterministic: true);
        c.CreateFunction("datename", (string p, object v) =>
        {
            if (ParseDate(v) is not DateTime d) return null;
            int k = Part(p); return k == 2 ? d.ToString("MMMM", Inv) : k == 6 ? d.DayOfWeek.ToString() : DatePart(p, d).ToString(Inv);
        }, isDeterministic: true);
        c.CreateFunction("dateadd", (string p, double n, object v) =>
        {
            if (ParseDate(v) is not DateTime d) return null;
            int i = (int)n;
            return Iso(Part(p) switch { 0 => d.AddYears(i), 1 => d.AddMonths(3 * i), 2 => d.AddMonths(i), 5 => d.AddDays(7 * i), 7 => d.AddHours(i), 8 => d.AddMinutes(i), 9 => d.AddSeconds(i), 10 => d.AddMilliseconds(i), _ => d.AddDays(i) });
        }, isDeterministic: true);
        c.CreateFunction("datediff", (string p, object a, object b) =>
        {
            if (ParseDate(a) is not DateTime x || ParseDate(b) is not DateTime y) return (long?)null;
            // Hour, minute, second and millisecond counts truncate the elapsed time, while SQL
            // Server counts boundaries crossed: 10:59 to 11:01 gives 0 hours here and 1 in SQL
            // Server.
            return Part(p) switch
            {
                0 => y.Year - x.Year, 1 => (y.Year - x.Year) * 4 + (y.Month - 1) / 3 - (x.Month - 1) / 3, 2 => (y.Year - x.Year) * 12 + y.Month - x.Month,
                5 => ((y.Date - x.Date).Days + (int)x.DayOfWeek) / 7, 7 => (long)(y - x).TotalHours, 8 => (long)(y - x).TotalMinutes, 9 => (long)(y - x).TotalSeconds,
                10 => (long)(y - x).TotalMilliseconds, _ => (y.Date - x.Date).Days
            };
        }, isDeterministic: true);
        c.CreateFunction("isdate", (object v) => v is string s && s.Trim() != "" && ParseDate(s) != null ? 1L : 0L, isDeterministic: true);
        c.CreateFunction("isnumeric", (object v) => v is long or double || v is string s && double.TryParse(s.Trim(), NumberStyles.Any, Inv, out _) ? 1L : 0L, isDeterministic: true);
        // A negative count gives an empty string, where SQL Server's SPACE returns NULL.
        c.CreateFunction("space", (long n) => new string(' ', (int)Math.Max(0, n)), isDeterministic: true);
    }
}
