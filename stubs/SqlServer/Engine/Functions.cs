// Stands in for Microsoft SQL Server (not available on this machine): SQL Server's built-in functions and operators
// with SQL Server's rules, registered on each SQLite connection for the translated SQL to call.
using System.Collections.Concurrent;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Engine;

public static class Functions
{
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
    static readonly ConcurrentDictionary<string, TypeSpec> TypeCache = new();
    static readonly ConcurrentDictionary<string, Regex> LikeCache = new();

    /// <summary>Errors raised inside a function carry the SQL Server number in front of the text: "#245#text".</summary>
    static Exception Fail(SqlError e) => new InvalidOperationException("#" + e.Number + "#" + e.Message);

    public static SqlError Decode(string message)
    {
        var i = message.IndexOf('#');
        if (i >= 0)
        {
            var j = message.IndexOf('#', i + 1);
            if (j > i && int.TryParse(message.AsSpan(i + 1, j - i - 1), out var n))
            {
                var text = message.Substring(j + 1).TrimEnd('\'', '.', ' ');
                return new SqlError(n, text.EndsWith(".") ? text : text + ".");
            }
        }
        return null;
    }

    static object N(object v) => v is DBNull ? null : v;

    static TypeSpec T(object v) => v is string s ? TypeCache.GetOrAdd(s, TypeSpec.Parse) : null;

    static double Num(object v)
    {
        switch (v)
        {
            case long l: return l;
            case double d: return d;
            case string s:
                if (s.Trim().Length == 0) return 0;
                if (Conv.TryParseNumber(s, out var d2, out _, out _)) return d2;
                throw Fail(new SqlError(245, $"Conversion failed when converting the nvarchar value '{s}' to data type int."));
            case byte[] b: { long r = 0; foreach (var x in b) r = (r << 8) | x; return r; }
        }
        return 0;
    }

    static object NumObj(object v)
    {
        if (v is long or double) return v;
        if (v is string s)
        {
            if (s.Trim().Length == 0) return 0L;
            if (Conv.TryParseNumber(s, out var d, out var isInt, out var l)) return isInt ? l : d;
            throw Fail(new SqlError(245, $"Conversion failed when converting the nvarchar value '{s}' to data type int."));
        }
        return Num(v);
    }

    static string Str(object v) => v switch
    {
        null => null,
        string s => s,
        long l => l.ToString(Inv),
        double d => Conv.FormatDouble(d, null),
        byte[] b => Encoding.Unicode.GetString(b),
        _ => Convert.ToString(v, Inv)
    };

    static object Wrap(Func<object> f)
    {
        try { return f(); }
        catch (SqlError e) { throw Fail(e); }
    }

    public static void Register(SqliteConnection c)
    {
        void F(string name, Func<object[], object> fn, bool det = true) =>
            c.CreateFunction<object>(name, args => { for (int i = 0; i < args.Length; i++) args[i] = N(args[i]); return fn(args); }, det);

        F("__add", a =>
        {
            var x = a[0]; var y = a[1];
            if (x == null || y == null) return null;
            if (x is string sx && y is string sy) return sx + sy;
            if (x is byte[] bx && y is byte[] by) return bx.Concat(by).ToArray();
            var nx = NumObj(x); var ny = NumObj(y);
            if (nx is long lx && ny is long ly) return lx + ly;
            return Num(nx) + Num(ny);
        });
        F("__div", a =>
        {
            if (a[0] == null || a[1] == null) return null;
            var x = NumObj(a[0]); var y = NumObj(a[1]);
            if (Num(y) == 0) throw Fail(new SqlError(8134, "Divide by zero error encountered."));
            if (x is long lx && y is long ly) return lx / ly;
            return Num(x) / Num(y);
        });
        F("__mod", a =>
        {
            if (a[0] == null || a[1] == null) return null;
            var x = NumObj(a[0]); var y = NumObj(a[1]);
            if (Num(y) == 0) throw Fail(new SqlError(8134, "Divide by zero error encountered."));
            if (x is long lx && y is long ly) return lx % ly;
            return Math.IEEERemainder(Num(x), Num(y)) is var r && r != 0 && Math.Sign(r) != Math.Sign(Num(x)) ? r + Math.Abs(Num(y)) * Math.Sign(Num(x)) : Num(x) % Num(y);
        });
        F("__xor", a => a[0] == null || a[1] == null ? null : (long)Num(a[0]) ^ (long)Num(a[1]));
        // CAST / CONVERT: (value, type, style, source type)
        F("__cv", a => Wrap(() => Conv.To(a[0], T(a[1]), false, a.Length > 3 ? T(a[3]) : null, a.Length > 2 && a[2] != null ? (int)Num(a[2]) : 0)));
        // a value written to a column of the given type
        F("__w", a => Wrap(() => Conv.To(a[0], T(a[1]), true)));
        F("__like", a =>
        {
            if (a[0] == null || a[1] == null) return null;
            var pat = Str(a[0]);
            var val = Str(a[1]);
            var esc = a.Length > 2 ? Str(a[2]) : null;
            var re = LikeCache.GetOrAdd(pat + "\u0001" + esc, _ => LikeRegex(pat, esc));
            return re.IsMatch(val) ? 1L : 0L;
        });
        F("__ltrim", a => a[0] == null ? null : Str(a[0]).TrimStart(a.Length > 1 && a[1] != null ? Str(a[1]).ToCharArray() : new[] { ' ' }));
        F("__rtrim", a => a[0] == null ? null : Str(a[0]).TrimEnd(a.Length > 1 && a[1] != null ? Str(a[1]).ToCharArray() : new[] { ' ' }));
        F("__trim", a => a[0] == null ? null : Str(a[0]).Trim(' '));
        F("__replace", a =>
        {
            if (a[0] == null || a[1] == null || a[2] == null) return null;
            var s = Str(a[0]); var f = Str(a[1]);
            if (f.Length == 0) return s;
            return s.Replace(f, Str(a[2]), StringComparison.OrdinalIgnoreCase);
        });
        F("__substring", a =>
        {
            if (a[0] == null || a[1] == null || a[2] == null) return null;
            if (a[0] is byte[] bytes)
            {
                long bs = (long)Num(a[1]) - 1, bl = (long)Num(a[2]);
                long be = Math.Min(bytes.Length, bs + bl); bs = Math.Max(0, bs);
                return be <= bs ? Array.Empty<byte>() : bytes.Skip((int)bs).Take((int)(be - bs)).ToArray();
            }
            var s = Str(a[0]);
            long start = (long)Num(a[1]) - 1, len = (long)Num(a[2]);
            if (len < 0) throw Fail(new SqlError(537, "Invalid length parameter passed to the LEFT or SUBSTRING function."));
            long end = Math.Min(s.Length, start + len);
            start = Math.Max(0, start);
            return end <= start ? "" : s.Substring((int)start, (int)(end - start));
        });
        F("__left", a =>
        {
            if (a[0] == null || a[1] == null) return null;
            var s = Str(a[0]); var n = (long)Num(a[1]);
            if (n < 0) throw Fail(new SqlError(536, "Invalid length parameter passed to the left function."));
            return s.Substring(0, (int)Math.Min(n, s.Length));
        });
        F("__right", a =>
        {
            if (a[0] == null || a[1] == null) return null;
            var s = Str(a[0]); var n = (long)Num(a[1]);
            if (n < 0) throw Fail(new SqlError(536, "Invalid length parameter passed to the right function."));
            return s.Substring((int)Math.Max(0, s.Length - n));
        });
        F("__len", a => a[0] == null ? null : (long)Str(a[0]).TrimEnd(' ').Length);
        F("__datalength", a => a[0] switch { null => null, byte[] b => (long)b.Length, string s => (long)s.Length * 2, long => 8L, double => 8L, _ => null });
        F("__charindex", a =>
        {
            if (a[0] == null || a[1] == null) return null;
            var f = Str(a[0]); var s = Str(a[1]);
            int start = a.Length > 2 && a[2] != null ? Math.Max(0, (int)Num(a[2]) - 1) : 0;
            if (start > s.Length) return 0L;
            return (long)(s.IndexOf(f, start, StringComparison.OrdinalIgnoreCase) + 1);
        });
        F("__patindex", a =>
        {
            if (a[0] == null || a[1] == null) return null;
            var pat = Str(a[0]); var s = Str(a[1]);
            var inner = pat.Trim('%');
            var re = LikeRegex("%" + inner + "%", null);
            var m = new Regex(LikeRegex(inner, null).ToString().TrimStart('^').TrimEnd('$'), RegexOptions.IgnoreCase | RegexOptions.Singleline).Match(s);
            return m.Success && re.IsMatch(s) ? (long)(m.Index + 1) : 0L;
        });
        F("__char", a => a[0] == null ? null : ((char)(long)Num(a[0])).ToString());
        F("__round", a =>
        {
            if (a[0] == null || a[1] == null) return null;
            var x = NumObj(a[0]); int n = (int)Num(a[1]);
            bool trunc = a.Length > 2 && a[2] != null && Num(a[2]) != 0;
            double d = Num(x);
            double f = Math.Pow(10, n);
            double r = trunc ? Math.Truncate(d * f) / f : (n >= 0 ? Math.Round(d, Math.Min(n, 15), MidpointRounding.AwayFromZero) : Math.Round(d * f, MidpointRounding.AwayFromZero) / f);
            if (x is long && n >= 0) return (long)d;
            if (x is long) return (long)r;
            return r;
        });
        F("__floor", a => a[0] == null ? null : NumObj(a[0]) is long l ? l : Math.Floor(Num(a[0])));
        F("__ceiling", a => a[0] == null ? null : NumObj(a[0]) is long l ? l : Math.Ceiling(Num(a[0])));
        F("__power", a => a[0] == null || a[1] == null ? null : NumObj(a[0]) is long l && NumObj(a[1]) is long e && e >= 0 ? (long)Math.Pow(l, e) : Math.Pow(Num(a[0]), Num(a[1])));
        F("__sqrt", a => a[0] == null ? null : Math.Sqrt(Num(a[0])));
        F("__square", a => a[0] == null ? null : Num(a[0]) * Num(a[0]));
        F("__exp", a => a[0] == null ? null : Math.Exp(Num(a[0])));
        F("__log", a => a[0] == null ? null : a.Length > 1 && a[1] != null ? Math.Log(Num(a[0]), Num(a[1])) : Math.Log(Num(a[0])));
        F("__log10", a => a[0] == null ? null : Math.Log10(Num(a[0])));
        F("__pi", a => Math.PI);
        F("__sin", a => a[0] == null ? null : Math.Sin(Num(a[0])));
        F("__cos", a => a[0] == null ? null : Math.Cos(Num(a[0])));
        F("__tan", a => a[0] == null ? null : Math.Tan(Num(a[0])));
        F("__atan", a => a[0] == null ? null : Math.Atan(Num(a[0])));
        F("__radians", a => a[0] == null ? null : Num(a[0]) * Math.PI / 180);
        F("__degrees", a => a[0] == null ? null : Num(a[0]) * 180 / Math.PI);
        F("__sign", a => a[0] == null ? null : NumObj(a[0]) is long l ? (long)Math.Sign(l) : (double)Math.Sign(Num(a[0])));
        F("__rand", a => Random.Shared.NextDouble(), false);
        F("__getdate", a => DateTime.Now.ToString(Conv.DateFormat, Inv), false);
        F("__getutcdate", a => DateTime.UtcNow.ToString(Conv.DateFormat, Inv), false);
        F("__year", a => Date(a[0]) is DateTime d ? d.Year : null);
        F("__month", a => Date(a[0]) is DateTime d ? d.Month : null);
        F("__day", a => Date(a[0]) is DateTime d ? d.Day : null);
        F("__datepart", a => Date(a[1]) is DateTime d ? DatePart(Str(a[0]), d) : null);
        F("__datename", a =>
        {
            if (Date(a[1]) is not DateTime d) return null;
            var p = Str(a[0]);
            return p switch
            {
                "month" or "mm" or "m" => d.ToString("MMMM", Inv),
                "weekday" or "dw" or "w" => d.ToString("dddd", Inv),
                _ => Convert.ToString(DatePart(p, d), Inv)
            };
        });
        F("__dateadd", a =>
        {
            if (a[1] == null || Date(a[2]) is not DateTime d) return null;
            var n = Num(a[1]);
            var r = Str(a[0]) switch
            {
                "year" or "yy" or "yyyy" => d.AddYears((int)n),
                "quarter" or "qq" or "q" => d.AddMonths((int)n * 3),
                "month" or "mm" or "m" => d.AddMonths((int)n),
                "dayofyear" or "dy" or "y" or "day" or "dd" or "d" or "weekday" or "dw" or "w" => d.AddDays((int)n),
                "week" or "wk" or "ww" => d.AddDays(7 * (int)n),
                "hour" or "hh" => d.AddHours((int)n),
                "minute" or "mi" or "n" => d.AddMinutes((int)n),
                "second" or "ss" or "s" => d.AddSeconds((int)n),
                "millisecond" or "ms" => d.AddMilliseconds((int)n),
                _ => throw Fail(new SqlError(155, $"'{Str(a[0])}' is not a recognized dateadd option."))
            };
            return r.ToString(Conv.DateFormat, Inv);
        });
        F("__datediff", a =>
        {
            if (Date(a[1]) is not DateTime x || Date(a[2]) is not DateTime y) return null;
            return Str(a[0]) switch
            {
                "year" or "yy" or "yyyy" => (long)(y.Year - x.Year),
                "quarter" or "qq" or "q" => (long)((y.Year - x.Year) * 4 + (y.Month - 1) / 3 - (x.Month - 1) / 3),
                "month" or "mm" or "m" => (long)((y.Year - x.Year) * 12 + y.Month - x.Month),
                "dayofyear" or "dy" or "y" or "day" or "dd" or "d" => (long)(y.Date - x.Date).TotalDays,
                "week" or "wk" or "ww" => (long)Math.Floor(((y.Date.AddDays(-(int)y.DayOfWeek)) - x.Date.AddDays(-(int)x.DayOfWeek)).TotalDays / 7),
                "hour" or "hh" => (long)(Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)) / TimeSpan.TicksPerHour,
                "minute" or "mi" or "n" => (long)(Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)) / TimeSpan.TicksPerMinute,
                "second" or "ss" or "s" => (long)(Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)) / TimeSpan.TicksPerSecond,
                "millisecond" or "ms" => (long)(y - x).TotalMilliseconds,
                _ => throw Fail(new SqlError(155, $"'{Str(a[0])}' is not a recognized datediff option."))
            };
        });
        F("__eomonth", a => Date(a[0]) is DateTime d ? new DateTime(d.Year, d.Month, DateTime.DaysInMonth(d.Year, d.Month)).ToString(Conv.DateFormat, Inv) : null);
        F("__datefromparts", a => a.Any(x => x == null) ? null : new DateTime((int)Num(a[0]), (int)Num(a[1]), (int)Num(a[2])).ToString(Conv.DateFormat, Inv));
        F("__isnumeric", a => a[0] switch { null => 0L, long or double => 1L, string s => double.TryParse(s.Trim().Replace(",", ""), NumberStyles.Float | NumberStyles.AllowCurrencySymbol, Inv, out _) ? 1L : 0L, _ => 0L });
        F("__isdate", a => a[0] is string s && Conv.TryParseDate(s, out var d) && d.Year >= 1753 ? 1L : 0L);
        F("__space", a => a[0] == null ? null : new string(' ', Math.Max(0, (int)Num(a[0]))));
        F("__replicate", a => a[0] == null || a[1] == null ? null : string.Concat(Enumerable.Repeat(Str(a[0]), Math.Max(0, (int)Num(a[1])))));
        F("__reverse", a => a[0] == null ? null : new string(Str(a[0]).Reverse().ToArray()));
        F("__stuff", a =>
        {
            if (a[0] == null || a[1] == null || a[2] == null) return null;
            var s = Str(a[0]); int st = (int)Num(a[1]) - 1, len = (int)Num(a[2]);
            if (st < 0 || st > s.Length || len < 0) return null;
            return s.Substring(0, st) + (Str(a[3]) ?? "") + s.Substring(Math.Min(s.Length, st + len));
        });
        F("__str", a =>
        {
            if (a[0] == null) return null;
            int len = a.Length > 1 && a[1] != null ? (int)Num(a[1]) : 10;
            int dec = a.Length > 2 && a[2] != null ? (int)Num(a[2]) : 0;
            var s = Math.Round(Num(a[0]), Math.Min(dec, 15), MidpointRounding.AwayFromZero).ToString("F" + dec, Inv);
            return s.Length > len ? new string('*', len) : s.PadLeft(len);
        });
        F("__newid", a => Guid.NewGuid().ToString().ToUpperInvariant(), false);
        F("__quotename", a =>
        {
            if (a[0] == null) return null;
            var q = a.Length > 1 && a[1] != null ? Str(a[1]) : "[";
            var s = Str(a[0]);
            return q switch { "'" => "'" + s.Replace("'", "''") + "'", "\"" => "\"" + s.Replace("\"", "\"\"") + "\"", _ => "[" + s.Replace("]", "]]") + "]" };
        });
        F("__concat", a => string.Concat(a.Select(x => Str(x) ?? "")));
        F("__format", a =>
        {
            if (a[0] == null) return null;
            var f = Str(a[1]);
            return a[0] switch
            {
                long l => l.ToString(f, Inv),
                double d => d.ToString(f, Inv),
                string s when Conv.TryParseDate(s, out var dt) => dt.ToString(f, Inv),
                _ => Str(a[0])
            };
        });
        F("__checksum", a => { unchecked { long h = 17; foreach (var x in a) h = h * 31 + (Str(x)?.ToUpperInvariant().GetHashCode() ?? 0); return (long)(int)h; } });
        F("__translate", a =>
        {
            if (a[0] == null || a[1] == null || a[2] == null) return null;
            var s = Str(a[0]).ToCharArray(); var f = Str(a[1]); var t = Str(a[2]);
            for (int i = 0; i < s.Length; i++) { var k = f.IndexOf(s[i]); if (k >= 0 && k < t.Length) s[i] = t[k]; }
            return new string(s);
        });
        F("__soundex", a => a[0] == null ? null : Soundex(Str(a[0])));
        F("__difference", a => a[0] == null || a[1] == null ? null : (long)Soundex(Str(a[0])).Zip(Soundex(Str(a[1]))).Count(p => p.First == p.Second));
    }

    static long Trunc(DateTime d, long unit) => d.Ticks / unit * unit;

    static object Date(object v) => v switch
    {
        string s when Conv.TryParseDate(s, out var d) => d,
        long l => new DateTime(1900, 1, 1).AddDays(l),
        double f => new DateTime(1900, 1, 1).AddDays(f),
        _ => null
    };

    static object DatePart(string part, DateTime d) => part switch
    {
        "year" or "yy" or "yyyy" => (long)d.Year,
        "quarter" or "qq" or "q" => (long)((d.Month - 1) / 3 + 1),
        "month" or "mm" or "m" => (long)d.Month,
        "dayofyear" or "dy" or "y" => (long)d.DayOfYear,
        "day" or "dd" or "d" => (long)d.Day,
        "week" or "wk" or "ww" => (long)CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, DayOfWeek.Sunday),
        "weekday" or "dw" or "w" => (long)d.DayOfWeek + 1,
        "hour" or "hh" => (long)d.Hour,
        "minute" or "mi" or "n" => (long)d.Minute,
        "second" or "ss" or "s" => (long)d.Second,
        "millisecond" or "ms" => (long)d.Millisecond,
        _ => throw Fail(new SqlError(155, $"'{part}' is not a recognized datepart option."))
    };

    static string Soundex(string s)
    {
        s = new string(s.ToUpperInvariant().Where(char.IsLetter).ToArray());
        if (s.Length == 0) return "0000";
        const string codes = "01230120022455012623010202";
        var sb = new StringBuilder().Append(s[0]);
        char last = s[0] is >= 'A' and <= 'Z' ? codes[s[0] - 'A'] : '0';
        foreach (var ch in s.Skip(1))
        {
            if (ch is < 'A' or > 'Z') continue;
            var c = codes[ch - 'A'];
            if (c != '0' && c != last) sb.Append(c);
            if (ch is not ('H' or 'W')) last = c;
            if (sb.Length == 4) break;
        }
        return sb.ToString().PadRight(4, '0');
    }

    /// <summary>SQL Server LIKE pattern (%, _, [set], [^set], ESCAPE) as a regular expression, ignoring case.</summary>
    public static Regex LikeRegex(string pat, string esc)
    {
        var sb = new StringBuilder("^");
        char? e = string.IsNullOrEmpty(esc) ? null : esc[0];
        for (int i = 0; i < pat.Length; i++)
        {
            char ch = pat[i];
            if (e != null && ch == e && i + 1 < pat.Length) { sb.Append(Regex.Escape(pat[++i].ToString())); continue; }
            switch (ch)
            {
                case '%': sb.Append(".*"); break;
                case '_': sb.Append('.'); break;
                case '[':
                    {
                        int close = pat.IndexOf(']', i + 1);
                        if (close < 0) { sb.Append("\\["); break; }
                        var set = pat.Substring(i + 1, close - i - 1);
                        var cls = new StringBuilder("[");
                        int k = 0;
                        if (set.StartsWith("^")) { cls.Append('^'); k = 1; }
                        for (; k < set.Length; k++)
                        {
                            var sc = set[k];
                            if (sc == '-' && k > 0 && k < set.Length - 1) cls.Append('-');
                            else cls.Append(Regex.Escape(sc.ToString()).Replace("]", "\\]").Replace("-", "\\-"));
                        }
                        cls.Append(']');
                        sb.Append(cls);
                        i = close;
                        break;
                    }
                default: sb.Append(Regex.Escape(ch.ToString())); break;
            }
        }
        sb.Append('$');
        return new Regex(sb.ToString(), RegexOptions.IgnoreCase | RegexOptions.Singleline | RegexOptions.CultureInvariant);
    }
}
