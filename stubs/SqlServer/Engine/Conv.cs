// Stands in for Microsoft SQL Server (not available on this machine): SQL Server's value conversions between the
// SQLite storage forms (long, double, string, byte[], null) and the declared T-SQL types.
using System.Globalization;
using System.Text;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Engine;

public static class Conv
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    public const string DateFormat = "yyyy-MM-dd HH:mm:ss.fff";

    public static string TypeWord(object v) => v switch
    {
        null => "NULL",
        long => "int",
        double => "float",
        string => "nvarchar",
        byte[] => "varbinary",
        _ => v.GetType().Name
    };

    /// <summary>Turns a value received from a client (CLR type) into its SQLite storage form.</summary>
    public static object FromClr(object v)
    {
        switch (v)
        {
            case null: return null;
            case DBNull: return null;
            case bool b: return b ? 1L : 0L;
            case byte b1: return (long)b1;
            case sbyte sb: return (long)sb;
            case short s: return (long)s;
            case ushort us: return (long)us;
            case int i: return (long)i;
            case uint ui: return (long)ui;
            case long l: return l;
            case ulong ul: return (long)ul;
            case float f: return (double)f;
            case double d: return d;
            case decimal m: return (double)m;
            case string str: return str;
            case char ch: return ch.ToString();
            case DateTime dt: return dt.ToString(DateFormat, Inv);
            case DateTimeOffset dto: return dto.DateTime.ToString(DateFormat, Inv);
            case TimeSpan ts: return ts.ToString("c", Inv);
            case Guid g: return g.ToString().ToUpperInvariant();
            case byte[] bytes: return bytes;
        }
        return Convert.ToString(v, Inv);
    }

    static SqlError ConvFail(object v, TypeSpec t) =>
        v is string s
            ? new SqlError(245, $"Conversion failed when converting the nvarchar value '{s}' to data type {t.Name}.")
            : new SqlError(8114, $"Error converting data type {TypeWord(v)} to {t.Name}.");

    public static bool TryParseNumber(string s, out double d, out bool isInt, out long l)
    {
        s = s.Trim();
        isInt = long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, out l);
        if (isInt) { d = l; return true; }
        return double.TryParse(s, NumberStyles.Float, Inv, out d);
    }

    /// <summary>
    /// Converts a storage value to the storage form of type t, as SQL Server converts on CAST, assignment and column writes.
    /// forColumn: a too long string is an error (8152) instead of being cut.
    /// sourceHint: the static type of the value when known (formats decimals and money when converted to text).
    /// </summary>
    public static object To(object v, TypeSpec t, bool forColumn = false, TypeSpec sourceHint = null, int style = 0)
    {
        if (v == null || t == null) return v;
        var n = t.Name;
        if (t.IsInteger)
        {
            long r;
            switch (v)
            {
                case long l: r = l; break;
                case double d:
                    if (double.IsNaN(d) || d > long.MaxValue || d < long.MinValue) throw Overflow(t);
                    r = (long)Math.Truncate(d); break;
                case string s:
                    s = s.Trim();
                    if (s.Length == 0) { r = 0; break; }
                    if (!long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, out r)) throw ConvFail(v, t);
                    break;
                case byte[] b:
                    r = 0; foreach (var x in b) r = (r << 8) | x; break;
                default: throw ConvFail(v, t);
            }
            bool ok = n switch
            {
                "tinyint" => r is >= 0 and <= 255,
                "smallint" => r is >= short.MinValue and <= short.MaxValue,
                "int" => r is >= int.MinValue and <= int.MaxValue,
                _ => true
            };
            if (!ok) throw Overflow(t);
            return r;
        }
        if (n == "bit")
        {
            switch (v)
            {
                case long l: return l != 0 ? 1L : 0L;
                case double d: return d != 0 ? 1L : 0L;
                case string s:
                    s = s.Trim();
                    if (s.Equals("true", StringComparison.OrdinalIgnoreCase)) return 1L;
                    if (s.Equals("false", StringComparison.OrdinalIgnoreCase) || s.Length == 0) return 0L;
                    if (TryParseNumber(s, out var dd, out _, out _)) return dd != 0 ? 1L : 0L;
                    throw ConvFail(v, t);
                case byte[] b: return b.Any(x => x != 0) ? 1L : 0L;
            }
            throw ConvFail(v, t);
        }
        if (t.IsApprox || t.IsExact)
        {
            double d;
            switch (v)
            {
                case long l: d = l; break;
                case double x: d = x; break;
                case string s:
                    s = s.Trim();
                    if (t.Name is "money" or "smallmoney") s = s.Replace(",", "").TrimStart('$');
                    if (s.Length == 0 && t.IsApprox) { d = 0; break; }
                    if (!double.TryParse(s, NumberStyles.Float, Inv, out d))
                        throw new SqlError(8114, $"Error converting data type nvarchar to {(t.IsExact ? "numeric" : t.Name)}.");
                    break;
                default: throw ConvFail(v, t);
            }
            if (n == "real") return (double)(float)d;
            if (n is "decimal" or "numeric")
            {
                var scale = t.Scale < 0 ? 0 : t.Scale;
                d = Math.Round(d, Math.Min(scale, 15), MidpointRounding.AwayFromZero);
                var p = t.Precision < 0 ? 18 : t.Precision;
                if (p - scale < 16 && Math.Abs(d) >= Math.Pow(10, p - scale))
                    throw new SqlError(8115, $"Arithmetic overflow error converting {TypeWord(v)} to data type numeric.");
                return d;
            }
            if (n is "money" or "smallmoney") return Math.Round(d, 4, MidpointRounding.AwayFromZero);
            return d;
        }
        if (t.IsString || n is "uniqueidentifier" or "sql_variant")
        {
            string s = v switch
            {
                string str => str,
                long l => l.ToString(Inv),
                double d => FormatDouble(d, sourceHint, style),
                byte[] b => n is "nvarchar" or "nchar" or "ntext" ? Encoding.Unicode.GetString(b) : Encoding.Latin1.GetString(b),
                _ => Convert.ToString(v, Inv)
            };
            if (sourceHint != null && sourceHint.IsDate && v is string ds && style != 0 && TryParseDate(ds, out var dt0))
                s = FormatDateStyle(dt0, style);
            if (n == "uniqueidentifier")
            {
                if (!Guid.TryParse(s, out var g)) throw new SqlError(8169, "Conversion failed when converting from a character string to uniqueidentifier.");
                return g.ToString().ToUpperInvariant();
            }
            int len = t.Length;
            if (len > 0 && len != int.MaxValue && s.Length > len && t.Name is not ("ntext" or "text" or "xml"))
            {
                if (forColumn) throw new SqlError(8152, "String or binary data would be truncated.\r\nThe statement has been terminated.");
                s = s.Substring(0, len);
            }
            if (forColumn && len > 0 && len != int.MaxValue && n is "nchar" or "char" && s.Length < len) s = s.PadRight(len);
            return s;
        }
        if (t.IsDate)
        {
            DateTime dt;
            switch (v)
            {
                case string s:
                    if (!TryParseDate(s, out dt)) throw new SqlError(241, "Conversion failed when converting date and/or time from character string.");
                    break;
                case long l: dt = new DateTime(1900, 1, 1).AddDays(l); break;
                case double d: dt = new DateTime(1900, 1, 1).AddDays(d); break;
                default: throw ConvFail(v, t);
            }
            if (n is "datetime" or "smalldatetime" && dt.Year < 1753)
                throw new SqlError(242, "The conversion of a nvarchar data type to a datetime data type resulted in an out-of-range value.");
            if (n == "date") dt = dt.Date;
            if (n == "smalldatetime") dt = new DateTime(dt.Year, dt.Month, dt.Day, dt.Hour, dt.Minute, 0).AddMinutes(dt.Second >= 30 ? 1 : 0);
            return dt.ToString(DateFormat, Inv);
        }
        if (t.IsBinary)
        {
            byte[] b = v switch
            {
                byte[] x => x,
                string s => Encoding.Unicode.GetBytes(s),
                long l => BitConverter.GetBytes(l).Reverse().ToArray(),
                _ => throw ConvFail(v, t)
            };
            if (forColumn && t.Length > 0 && t.Length != int.MaxValue && b.Length > t.Length)
                throw new SqlError(8152, "String or binary data would be truncated.\r\nThe statement has been terminated.");
            return b;
        }
        return v;
    }

    static SqlError Overflow(TypeSpec t) => new(8115, $"Arithmetic overflow error converting expression to data type {t.Name}.");

    public static string FormatDouble(double d, TypeSpec hint, int style = 0)
    {
        if (hint != null && hint.Name is "decimal" or "numeric")
            return d.ToString("F" + Math.Max(0, hint.Scale), Inv);
        if (hint != null && hint.Name is "money" or "smallmoney")
            return style == 1 ? d.ToString("#,0.00", Inv) : d.ToString(style == 2 ? "F4" : "F2", Inv);
        if (hint != null && hint.IsApprox)
        {
            // SQL Server's default float to text: at most 6 significant digits, scientific above that
            if (d == 0) return "0";
            var a = Math.Abs(d);
            if (a >= 1e-4 && a < 1e6)
            {
                var r = d.ToString("G6", Inv);
                return r.Contains('E') ? d.ToString("0.#####", Inv) : r;
            }
            var e = d.ToString("0.#####e+000", Inv);
            return e;
        }
        if (d == Math.Truncate(d) && Math.Abs(d) < 1e15) return ((long)d).ToString(Inv);
        return d.ToString("R", Inv);
    }

    static readonly string[] DateFormats =
    {
        "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.fff",
        "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss", "yyyy/M/d", "M/d/yyyy h:mm:ss tt", "M/d/yyyy H:mm:ss", "M/d/yyyy", "MM/dd/yyyy", "M/d/yyyy h:mm tt",
        "MMM d yyyy h:mmtt", "MMM dd yyyy hh:mmtt", "dd MMM yyyy", "dd MMM yyyy HH:mm:ss", "HH:mm:ss", "HH:mm"
    };

    public static bool TryParseDate(string s, out DateTime dt)
    {
        s = s.Trim();
        if (DateTime.TryParseExact(s, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, out dt)) return true;
        return DateTime.TryParse(s, Inv, DateTimeStyles.AllowWhiteSpaces, out dt);
    }

    static string FormatDateStyle(DateTime d, int style) => style switch
    {
        101 => d.ToString("MM/dd/yyyy", Inv),
        102 => d.ToString("yyyy.MM.dd", Inv),
        103 => d.ToString("dd/MM/yyyy", Inv),
        111 => d.ToString("yyyy/MM/dd", Inv),
        112 => d.ToString("yyyyMMdd", Inv),
        108 => d.ToString("HH:mm:ss", Inv),
        120 => d.ToString("yyyy-MM-dd HH:mm:ss", Inv),
        121 => d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv),
        126 => d.ToString("yyyy-MM-ddTHH:mm:ss.fff", Inv),
        23 => d.ToString("yyyy-MM-dd", Inv),
        _ => d.ToString("MMM d yyyy h:mmtt", Inv)
    };

    // ---------------- output: storage value -> CLR value of the column type ----------------
    public static object ToClr(object v, TypeSpec t)
    {
        if (v == null) return null;
        var s = To(v, t);
        switch (t.Name)
        {
            case "int": return (int)(long)s;
            case "bigint": return (long)s;
            case "smallint": return (short)(long)s;
            case "tinyint": return (byte)(long)s;
            case "bit": return (long)s != 0;
            case "float": return (double)s;
            case "real": return (float)(double)s;
            case "decimal":
            case "numeric":
                {
                    var d = (double)s;
                    if (double.IsNaN(d) || double.IsInfinity(d) || Math.Abs(d) > 7.9e28) throw new SqlError(8115, "Arithmetic overflow error converting float to data type numeric.");
                    return Math.Round((decimal)d, Math.Max(0, t.Scale));
                }
            case "money":
            case "smallmoney":
                {
                    var d = (double)s;
                    if (double.IsNaN(d) || Math.Abs(d) > 9.2e14) throw new SqlError(8115, "Arithmetic overflow error converting expression to data type money.");
                    return Math.Round((decimal)d, 4);
                }
        }
        if (t.IsDate) { TryParseDate((string)s, out var dt); return dt; }
        if (t.Name == "uniqueidentifier") return Guid.Parse((string)s);
        return s; // string or byte[]
    }
}
