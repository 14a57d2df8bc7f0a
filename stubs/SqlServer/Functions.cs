// Stand-in for SQL Server written for this project: T-SQL built-in functions
// registered on every SQLite connection (dates, conversions, string helpers, + and -).
using System;
using System.Globalization;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn
{
    static class Functions
    {
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        static readonly DateTime Base1900 = new DateTime(1900, 1, 1);

        static object N(object v) => v is DBNull ? null : v;
        static object R(object v) => v ?? DBNull.Value;

        public static void Register(SqliteConnection c, Func<string> dbName, Func<string> userName, Func<string> hostName,
            Func<string> errorMessage, Func<int?> errorNumber, Func<byte?> errorSeverity, Func<byte?> errorState)
        {
            void F(string name, Func<object[], object> f, bool det = false)
                => c.CreateFunction<object>(name, args => R(f(args.Select(N).ToArray())), det);

            F("getdate", a => Conv.DateText(DateTime.Now));
            F("getutcdate", a => Conv.DateText(DateTime.UtcNow));
            F("newid", a => Conv.GuidText(Guid.NewGuid()));
            F("tsql_add", a => Add(a[0], a[1]), true);
            F("tsql_sub", a => Sub(a[0], a[1]), true);
            F("tsql_div", a => Div(a[0], a[1], false), true);
            F("tsql_mod", a => Div(a[0], a[1], true), true);
            F("tsql_convert", a => Convert(a[0] as string, a[1], a.Length > 2 ? a[2] : null), true);
            F("dateadd", a => DateAdd(a[0] as string, a[1], a[2]), true);
            F("datediff", a => DateDiff(a[0] as string, a[1], a[2]), true);
            F("datepart", a => DatePart(a[0] as string, a[1]), true);
            F("datename", a => DateName(a[0] as string, a[1]), true);
            F("datetrunc", a => DateTrunc(a[0] as string, a[1]), true);
            F("year", a => Conv.TryDate(a[0], out var d) ? d.Year : (object)null, true);
            F("month", a => Conv.TryDate(a[0], out var d) ? d.Month : (object)null, true);
            F("day", a => Conv.TryDate(a[0], out var d) ? d.Day : (object)null, true);
            F("tsql_len", a => a[0] == null ? null : (object)(long)Str(a[0]).TrimEnd(' ').Length, true);
            // The byte count does not follow SQL Server here. A string counts two bytes per
            // character whatever its declared type, so a varchar value gives double the count SQL
            // Server reports. Any other non-binary value counts 8, where SQL Server returns the
            // storage size of that value's type (4 for int, for example).
            F("tsql_datalength", a => a[0] == null ? null : a[0] is byte[] b ? b.Length : a[0] is string s ? s.Length * 2 : (object)8L, true);
            // A negative length gives an empty string in this stub and in the right function
            // below. SQL Server raises an invalid length parameter error for a negative length in
            // both LEFT and RIGHT.
            F("tsql_left", a => a[0] == null || a[1] == null ? null : Left(Str(a[0]), (int)L(a[1])), true);
            F("tsql_right", a => a[0] == null || a[1] == null ? null : Right(Str(a[0]), (int)L(a[1])), true);
            F("charindex", a => a[0] == null || a[1] == null ? null : (object)CharIndex(Str(a[0]), Str(a[1]), a.Length > 2 && a[2] != null ? (int)L(a[2]) : 1), true);
            F("str", a => a[0] == null ? null : StrFn(D(a[0]), a.Length > 1 && a[1] != null ? (int)L(a[1]) : 10, a.Length > 2 && a[2] != null ? (int)L(a[2]) : 0), true);
            // A negative count gives an empty string in this stub, for space and for replicate
            // below. SQL Server returns NULL for a negative count in SPACE and REPLICATE.
            F("space", a => a[0] == null ? null : new string(' ', Math.Max(0, (int)L(a[0]))), true);
            F("replicate", a => a[0] == null || a[1] == null ? null : string.Concat(Enumerable.Repeat(Str(a[0]), Math.Max(0, (int)L(a[1])))), true);
            F("stuff", a => Stuff(a), true);
            F("tsql_reverse", a => a[0] == null ? null : new string(Str(a[0]).Reverse().ToArray()), true);
            F("tsql_substring", a => Substring(a), true);
            F("eomonth", a => { if (!Conv.TryDate(a[0], out var d)) return null; d = d.Date.AddMonths(a.Length > 1 && a[1] != null ? (int)L(a[1]) : 0); return Conv.DateText(new DateTime(d.Year, d.Month, DateTime.DaysInMonth(d.Year, d.Month))); }, true);
            F("isnumeric", a => a[0] is long || a[0] is double ? 1L : a[0] is string s && double.TryParse(s.Trim(), NumberStyles.Float | NumberStyles.AllowThousands | NumberStyles.AllowCurrencySymbol, Inv, out _) ? 1L : 0L, true);
            F("isdate", a => a[0] is string s && Conv.TryDate(s, out _) && s.Trim().Length > 0 ? 1L : 0L, true);
            F("tsql_ceiling", a => a[0] == null ? null : a[0] is long ? a[0] : (object)Math.Ceiling(D(a[0])), true);
            F("tsql_floor", a => a[0] == null ? null : a[0] is long ? a[0] : (object)Math.Floor(D(a[0])), true);
            F("tsql_power", a => a[0] == null || a[1] == null ? null : Num(Math.Pow(D(a[0]), D(a[1])), a[0] is long), true);
            // A negative input yields NaN in this stub. Log below likewise yields NaN or an
            // infinity for zero or negative input. SQL Server raises an invalid floating point
            // operation error instead.
            F("tsql_sqrt", a => a[0] == null ? null : (object)Math.Sqrt(D(a[0])), true);
            F("tsql_square", a => a[0] == null ? null : (object)(D(a[0]) * D(a[0])), true);
            F("tsql_log", a => a[0] == null ? null : a.Length > 1 && a[1] != null ? Math.Log(D(a[0]), D(a[1])) : (object)Math.Log(D(a[0])), true);
            F("tsql_exp", a => a[0] == null ? null : (object)Math.Exp(D(a[0])), true);
            F("tsql_round", a => Round(a), true);
            F("sign", a => a[0] == null ? null : (object)(long)Math.Sign(D(a[0])), true);
            F("db_name", a => dbName());
            F("suser_sname", a => userName());
            F("host_name", a => hostName());
            // Any second argument is ignored, so the result is always bracket-quoted and has no
            // length limit. SQL Server QUOTENAME accepts a quote character and returns NULL for
            // input longer than 128 characters.
            F("quotename", a => a[0] == null ? null : "[" + Str(a[0]).Replace("]", "]]") + "]", true);
            F("datefromparts", a => a.Any(x => x == null) ? null : Conv.DateText(new DateTime((int)L(a[0]), (int)L(a[1]), (int)L(a[2]))), true);
            F("patindex", a => a[0] == null || a[1] == null ? null : (object)PatIndex(Str(a[0]), Str(a[1])), true);
            F("tsql_format", a => Format(a), true);
            F("tsql_noop", a => a[0], true);
            // Always NULL in this stub. SQL Server returns the last identity value generated for
            // the named table.
            F("ident_current", a => null);
            long notedRowid = long.MinValue, notedValue = 0;
            F("tsql_note_identity", a => { notedRowid = L(a[0]); notedValue = L(a[1]); return null; });
            F("tsql_identity", a =>
            {
                long last = SQLitePCL.raw.sqlite3_last_insert_rowid(c.Handle);
                return last == notedRowid ? notedValue : last;
            });
            // Every property here is a fixed value, not read from any server. SQL Server reports
            // the actual instance's values.
            F("serverproperty", a =>
            {
                switch ((Str(a.Length > 0 ? a[0] : "")).ToLowerInvariant())
                {
                    case "productversion": return "15.0.2000.5";
                    case "productlevel": return "RTM";
                    case "edition": return "Express Edition (64-bit)";
                    case "engineedition": return 4L;
                    case "collation": return "SQL_Latin1_General_CP1_CI_AS";
                    case "servername": case "machinename": return "localhost";
                    case "instancename": return null;
                    case "isintegratedsecurityonly": return 0L;
                    default: return null;
                }
            });
            // The database name argument is never read; only the property name is switched on. The
            // answers are fixed, where SQL Server reports the properties of the named database.
            F("databasepropertyex", a =>
            {
                switch ((Str(a.Length > 1 ? a[1] : "")).ToLowerInvariant())
                {
                    case "collation": return "SQL_Latin1_General_CP1_CI_AS";
                    case "status": return "ONLINE";
                    case "recovery": return "SIMPLE";
                    case "updateability": return "READ_WRITE";
                    case "version": return 904L;
                    default: return null;
                }
            });
            // Always an empty string. SQL Server returns the application name the client set for
            // the session.
            F("app_name", a => "");
            // Returns "dbo" for any argument. SQL Server returns the schema named by the given
            // schema id, or the caller's default schema when called without one.
            F("schema_name", a => "dbo");
            F("error_message", a => errorMessage());
            F("error_number", a => errorNumber() is int n ? (long)n : (object)null);
            F("error_severity", a => errorSeverity() is byte b ? (long)b : (object)null);
            F("error_state", a => errorState() is byte b ? (long)b : (object)null);
            // Always 1. SQL Server returns the line number at which the caught error occurred.
            F("error_line", a => 1L);
            // Always NULL. SQL Server returns the name of the procedure or trigger in which the
            // caught error occurred.
            F("error_procedure", a => null);
            // The id is a hash of the lowercased name, so every name gets a number. SQL Server
            // returns NULL for an object that does not exist, and returns its catalog id
            // otherwise.
            F("tsql_objid", a => a[0] == null ? null : (object)ObjId(Str(a[0])), true);
            F("tsql_objname", a => a[0] == null ? null : ObjName(Str(a[0])), true);
            F("tsql_typename", a => TypeName(a[0] as string), true);
            F("tsql_charlen", a => CharLen(a[0] as string), true);
            F("tsql_numprec", a => NumPrec(a[0] as string), true);
            F("tsql_numscale", a => NumScale(a[0] as string), true);
            F("tsql_collength", a => ColLength(a[0] as string), true);
            F("tsql_typeid", a => TypeId(a[0] as string), true);
        }

        // ------------------------------------------------------------------ helpers

        static string Str(object v) => Conv.Text(v) ?? "";
        static long L(object v) => Conv.ToLong(v, out long l) ? l : 0;
        static double D(object v) => Conv.TryNumber(v, out double d) ? d : (v is bool b ? (b ? 1 : 0) : 0);
        static object Num(double d, bool asLong) => asLong && Math.Abs(d) < 9e18 && Math.Floor(d) == d ? (object)(long)d : d;

        static bool IsNumeric(object v, out double d, out bool integral)
        {
            integral = false; d = 0;
            if (v is long l) { d = l; integral = true; return true; }
            if (v is double x) { d = x; return true; }
            if (v is string s)
            {
                s = s.Trim();
                if (long.TryParse(s, NumberStyles.Integer, Inv, out var li)) { d = li; integral = true; return true; }
                if (double.TryParse(s, NumberStyles.Float, Inv, out d)) return true;
            }
            return false;
        }

        /// <summary>T-SQL '+': string concatenation when both sides are strings, numeric addition, datetime + days.</summary>
        public static object Add(object a, object b)
        {
            if (a == null || b == null) return null;
            if (a is byte[] ba && b is byte[] bb) return ba.Concat(bb).ToArray();
            bool sa = a is string, sb = b is string;
            if (sa && sb) return (string)a + (string)b;
            if (sa || sb)
            {
                var s = (string)(sa ? a : b); var o = sa ? b : a;
                if (Conv.IsCanonicalDate(s) && Conv.TryNumber(o, out double days) && Conv.TryDate(s, out var d)) return Conv.DateText(d.AddDays(days));
                if (IsNumeric(s, out double x, out bool xi) && (o is long || o is double))
                    return xi && o is long lo ? (object)((long)x + lo) : x + System.Convert.ToDouble(o, Inv);
                return sa ? s + Str(o) : Str(o) + s;
            }
            if (a is long la && b is long lb) return la + lb;
            return D(a) + D(b);
        }

        public static object Sub(object a, object b)
        {
            if (a == null || b == null) return null;
            if (a is string sa && Conv.IsCanonicalDate(sa) && Conv.TryDate(sa, out var da))
            {
                if (b is string sb && Conv.TryDate(sb, out var db) && !IsNumeric(sb, out _, out _)) return Conv.DateText(Base1900.Add(da - db));
                if (Conv.TryNumber(b, out double days)) return Conv.DateText(da.AddDays(-days));
            }
            IsNumeric(a, out double x, out bool xi); IsNumeric(b, out double y, out bool yi);
            if (xi && yi) return (long)x - (long)y;
            return x - y;
        }

        /// <summary>T-SQL '/' and '%': integer division for integers, error 8134 for a zero divisor.</summary>
        static object Div(object a, object b, bool mod)
        {
            if (a == null || b == null) return null;
            IsNumeric(a, out double x, out bool xi); IsNumeric(b, out double y, out bool yi);
            if (y == 0) throw new SqliteException("Divide by zero error encountered.", 1);
            if (xi && yi)
            {
                long lx = (long)x, ly = (long)y;
                if (ly == -1 && lx == long.MinValue) return mod ? 0L : lx;
                return mod ? lx % ly : lx / ly;
            }
            return mod ? x % y : x / y;
        }

        static string Left(string s, int n) => n <= 0 ? "" : n >= s.Length ? s : s.Substring(0, n);
        static string Right(string s, int n) => n <= 0 ? "" : n >= s.Length ? s : s.Substring(s.Length - n);

        static long CharIndex(string find, string s, int start)
        {
            if (find.Length == 0) return 0;
            if (start < 1) start = 1;
            if (start > s.Length) return 0;
            int i = s.IndexOf(find, start - 1, StringComparison.OrdinalIgnoreCase);
            return i + 1;
        }

        static string StrFn(double v, int len, int dec)
        {
            if (dec > 16) dec = 16; if (dec < 0) dec = 0;
            string s = Math.Round(v, dec, MidpointRounding.AwayFromZero).ToString("F" + dec, Inv);
            if (s.Length > len)
            {
                string s0 = Math.Round(v, 0, MidpointRounding.AwayFromZero).ToString("F0", Inv);
                if (s0.Length > len) return new string('*', len);
                int d2 = Math.Max(0, len - s0.Length - 1);
                s = Math.Round(v, d2, MidpointRounding.AwayFromZero).ToString("F" + d2, Inv);
                if (s.Length > len) s = s0;
            }
            return s.PadLeft(len);
        }

        static object Stuff(object[] a)
        {
            if (a.Length < 4 || a[0] == null || a[1] == null || a[2] == null) return null;
            string s = Str(a[0]); int start = (int)L(a[1]), len = (int)L(a[2]);
            if (start < 1 || start > s.Length || len < 0) return null;
            int end = Math.Min(s.Length, start - 1 + len);
            return s.Substring(0, start - 1) + (a[3] == null ? "" : Str(a[3])) + s.Substring(end);
        }

        static object Substring(object[] a)
        {
            if (a.Length < 2 || a[0] == null || a[1] == null) return null;
            long start = L(a[1]);
            long len = a.Length > 2 ? (a[2] == null ? -2 : L(a[2])) : long.MaxValue / 4;
            if (len == -2) return null;
            if (len < 0) throw new SqliteException("Invalid length parameter passed to the substring function.", 1);
            long from = Math.Max(1, start), to = start + len; // exclusive
            if (a[0] is byte[] b)
            {
                long f0 = from - 1, t0 = Math.Min(b.Length, to - 1);
                if (t0 <= f0) return new byte[0];
                return b.Skip((int)f0).Take((int)(t0 - f0)).ToArray();
            }
            string s = Str(a[0]);
            long fs = from - 1, ts = Math.Min(s.Length, to - 1);
            if (ts <= fs || fs >= s.Length) return "";
            return s.Substring((int)fs, (int)(ts - fs));
        }

        static object Round(object[] a)
        {
            if (a[0] == null) return null;
            int n = a.Length > 1 && a[1] != null ? (int)L(a[1]) : 0;
            bool trunc = a.Length > 2 && a[2] != null && L(a[2]) != 0;
            if (a[0] is long l && n >= 0) return l;
            double v = D(a[0]);
            double f = Math.Pow(10, n);
            double r = trunc ? Math.Truncate(v * f) / f : (n >= 0 && n <= 15 ? Math.Round(v, n, MidpointRounding.AwayFromZero) : Math.Round(v * f, MidpointRounding.AwayFromZero) / f);
            return a[0] is long ? (object)(long)r : r;
        }

        static long PatIndex(string pattern, string s)
        {
            var sb = new StringBuilder();
            string p = pattern;
            bool anchoredStart = !p.StartsWith("%"), anchoredEnd = !p.EndsWith("%");
            p = p.Trim('%');
            for (int i = 0; i < p.Length; i++)
            {
                char c = p[i];
                if (c == '%') sb.Append(".*");
                else if (c == '_') sb.Append('.');
                else if (c == '[') { int j = p.IndexOf(']', i); if (j < 0) { sb.Append("\\["); continue; } var cls = p.Substring(i + 1, j - i - 1); sb.Append('[').Append(cls.StartsWith("^") ? "^" + Regex.Escape(cls.Substring(1)).Replace("\\-", "-") : Regex.Escape(cls).Replace("\\-", "-")).Append(']'); i = j; }
                else sb.Append(Regex.Escape(c.ToString()));
            }
            string re = (anchoredStart ? "^" : "") + sb + (anchoredEnd ? "$" : "");
            var m = Regex.Match(s, re, RegexOptions.IgnoreCase | RegexOptions.Singleline);
            return m.Success ? m.Index + 1 : 0;
        }

        static object Format(object[] a)
        {
            if (a.Length < 2 || a[0] == null || a[1] == null) return null;
            string fmt = Str(a[1]);
            var culture = a.Length > 2 && a[2] != null ? CultureInfo.GetCultureInfo(Str(a[2])) : Inv;
            if (a[0] is string s && Conv.IsCanonicalDate(s) && Conv.TryDate(s, out var d)) return d.ToString(fmt, culture);
            if (a[0] is long l) return l.ToString(fmt, culture);
            if (a[0] is double x) return x.ToString(fmt, culture);
            return Str(a[0]);
        }

        // ------------------------------------------------------------------ dates

        static string Part(string p)
        {
            switch ((p ?? "").ToLowerInvariant())
            {
                case "year": case "yy": case "yyyy": return "year";
                case "quarter": case "qq": case "q": return "quarter";
                case "month": case "mm": case "m": return "month";
                case "dayofyear": case "dy": case "y": return "dayofyear";
                case "day": case "dd": case "d": return "day";
                case "week": case "wk": case "ww": return "week";
                case "weekday": case "dw": case "w": return "weekday";
                case "hour": case "hh": return "hour";
                case "minute": case "mi": case "n": return "minute";
                case "second": case "ss": case "s": return "second";
                case "millisecond": case "ms": return "millisecond";
                case "microsecond": case "mcs": return "microsecond";
                case "nanosecond": case "ns": return "nanosecond";
                case "iso_week": case "isowk": case "isoww": return "iso_week";
                default: return (p ?? "").ToLowerInvariant();
            }
        }

        static object DateAdd(string part, object n, object d)
        {
            if (n == null || !Conv.TryDate(d, out var dt)) return null;
            double x = D(n); int k = (int)Math.Truncate(x);
            switch (Part(part))
            {
                case "year": dt = dt.AddYears(k); break;
                case "quarter": dt = dt.AddMonths(3 * k); break;
                case "month": dt = dt.AddMonths(k); break;
                case "dayofyear": case "day": case "weekday": dt = dt.AddDays(k); break;
                case "week": dt = dt.AddDays(7 * k); break;
                case "hour": dt = dt.AddHours(k); break;
                case "minute": dt = dt.AddMinutes(k); break;
                case "second": dt = dt.AddSeconds(k); break;
                case "millisecond": dt = dt.AddMilliseconds(k); break;
                default: throw new SqliteException("'" + part + "' is not a recognized dateadd option.", 1);
            }
            return Conv.DateText(dt);
        }

        static object DateDiff(string part, object a, object b)
        {
            if (!Conv.TryDate(a, out var x) || !Conv.TryDate(b, out var y)) return null;
            switch (Part(part))
            {
                case "year": return (long)(y.Year - x.Year);
                case "quarter": return (long)((y.Year - x.Year) * 4 + (y.Month - 1) / 3 - (x.Month - 1) / 3);
                case "month": return (long)((y.Year - x.Year) * 12 + y.Month - x.Month);
                case "dayofyear": case "day": case "weekday": return (long)(y.Date - x.Date).TotalDays;
                case "week": return (long)Math.Floor((y.Date.AddDays(-(int)y.DayOfWeek) - x.Date.AddDays(-(int)x.DayOfWeek)).TotalDays / 7);
                case "hour": return (long)(Trunc(y, TimeSpan.TicksPerHour) - Trunc(x, TimeSpan.TicksPerHour)) / TimeSpan.TicksPerHour;
                case "minute": return (long)(Trunc(y, TimeSpan.TicksPerMinute) - Trunc(x, TimeSpan.TicksPerMinute)) / TimeSpan.TicksPerMinute;
                case "second": return (long)(Trunc(y, TimeSpan.TicksPerSecond) - Trunc(x, TimeSpan.TicksPerSecond)) / TimeSpan.TicksPerSecond;
                case "millisecond": return (long)(Trunc(y, TimeSpan.TicksPerMillisecond) - Trunc(x, TimeSpan.TicksPerMillisecond)) / TimeSpan.TicksPerMillisecond;
                // Microsecond and nanosecond fall through to this error. SQL Server's DATEDIFF
                // accepts both.
                default: throw new SqliteException("'" + part + "' is not a recognized datediff option.", 1);
            }
        }

        static long Trunc(DateTime d, long unit) => d.Ticks / unit * unit;

        static object DatePart(string part, object v)
        {
            if (!Conv.TryDate(v, out var d)) return null;
            switch (Part(part))
            {
                case "year": return (long)d.Year;
                case "quarter": return (long)((d.Month - 1) / 3 + 1);
                case "month": return (long)d.Month;
                case "dayofyear": return (long)d.DayOfYear;
                case "day": return (long)d.Day;
                case "week": { var jan1 = new DateTime(d.Year, 1, 1); return (long)((d.DayOfYear + (int)jan1.DayOfWeek - 1) / 7 + 1); }
                case "iso_week": return (long)ISOWeek.GetWeekOfYear(d);
                // The weekday and the week number above count Sunday as day 1 no matter what. SQL
                // Server bases both on the session's SET DATEFIRST setting.
                case "weekday": return (long)((int)d.DayOfWeek + 1);
                case "hour": return (long)d.Hour;
                case "minute": return (long)d.Minute;
                case "second": return (long)d.Second;
                case "millisecond": return (long)d.Millisecond;
                case "microsecond": return (long)(d.Ticks % TimeSpan.TicksPerSecond / 10);
                case "nanosecond": return (long)(d.Ticks % TimeSpan.TicksPerSecond * 100);
                default: throw new SqliteException("'" + part + "' is not a recognized datepart option.", 1);
            }
        }

        static object DateName(string part, object v)
        {
            if (!Conv.TryDate(v, out var d)) return null;
            switch (Part(part))
            {
                case "month": return d.ToString("MMMM", Inv);
                case "weekday": return d.ToString("dddd", Inv);
                default: return Str(DatePart(part, v));
            }
        }

        /// <summary>
        /// Parts not matched below, such as week, dayofyear or millisecond, return the value
        /// unchanged. SQL Server's DATETRUNC truncates to those parts and raises an error for parts
        /// it does not accept.
        /// </summary>
        static object DateTrunc(string part, object v)
        {
            if (!Conv.TryDate(v, out var d)) return null;
            switch (Part(part))
            {
                case "year": return Conv.DateText(new DateTime(d.Year, 1, 1));
                case "quarter": return Conv.DateText(new DateTime(d.Year, (d.Month - 1) / 3 * 3 + 1, 1));
                case "month": return Conv.DateText(new DateTime(d.Year, d.Month, 1));
                case "day": return Conv.DateText(d.Date);
                case "hour": return Conv.DateText(new DateTime(Trunc(d, TimeSpan.TicksPerHour)));
                case "minute": return Conv.DateText(new DateTime(Trunc(d, TimeSpan.TicksPerMinute)));
                case "second": return Conv.DateText(new DateTime(Trunc(d, TimeSpan.TicksPerSecond)));
            }
            return Conv.DateText(d);
        }

        // ------------------------------------------------------------------ CONVERT / CAST

        static readonly string[] MonShort = { "Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec" };

        static string DateStyle(DateTime d, int style)
        {
            string hh12 = (d.Hour % 12 == 0 ? 12 : d.Hour % 12).ToString(Inv);
            string ampm = d.Hour < 12 ? "AM" : "PM";
            switch (style)
            {
                case 0: case 100: return MonShort[d.Month - 1] + " " + d.Day.ToString(Inv).PadLeft(2) + " " + d.Year + " " + hh12.PadLeft(2) + ":" + d.ToString("mm", Inv) + ampm;
                case 1: return d.ToString("MM/dd/yy", Inv);
                case 101: return d.ToString("MM/dd/yyyy", Inv);
                case 2: return d.ToString("yy.MM.dd", Inv);
                case 102: return d.ToString("yyyy.MM.dd", Inv);
                case 3: return d.ToString("dd/MM/yy", Inv);
                case 103: return d.ToString("dd/MM/yyyy", Inv);
                case 4: return d.ToString("dd.MM.yy", Inv);
                case 104: return d.ToString("dd.MM.yyyy", Inv);
                case 5: return d.ToString("dd-MM-yy", Inv);
                case 105: return d.ToString("dd-MM-yyyy", Inv);
                case 6: return d.ToString("dd MMM yy", Inv);
                case 106: return d.ToString("dd MMM yyyy", Inv);
                case 7: return d.ToString("MMM dd, yy", Inv);
                case 107: return d.ToString("MMM dd, yyyy", Inv);
                case 8: case 108: case 24: return d.ToString("HH:mm:ss", Inv);
                case 10: return d.ToString("MM-dd-yy", Inv);
                case 110: return d.ToString("MM-dd-yyyy", Inv);
                case 11: return d.ToString("yy/MM/dd", Inv);
                case 111: return d.ToString("yyyy/MM/dd", Inv);
                case 12: return d.ToString("yyMMdd", Inv);
                case 112: return d.ToString("yyyyMMdd", Inv);
                case 20: case 120: return d.ToString("yyyy-MM-dd HH:mm:ss", Inv);
                case 21: case 121: case 25: return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);
                case 23: return d.ToString("yyyy-MM-dd", Inv);
                case 126: case 127: return d.ToString(d.Millisecond == 0 ? "yyyy-MM-ddTHH:mm:ss" : "yyyy-MM-ddTHH:mm:ss.fff", Inv);
                case 9: case 109: return MonShort[d.Month - 1] + " " + d.Day.ToString(Inv).PadLeft(2) + " " + d.Year + " " + hh12.PadLeft(2) + ":" + d.ToString("mm:ss:fff", Inv) + ampm;
                case 13: case 113: return d.ToString("dd MMM yyyy HH:mm:ss:fff", Inv);
                case 14: case 114: return d.ToString("HH:mm:ss:fff", Inv);
                default: return d.ToString("yyyy-MM-dd HH:mm:ss", Inv);
            }
        }

        static bool ParseStyled(string s, int style, out DateTime d)
        {
            string[] f = null;
            switch (style)
            {
                case 101: case 1: f = new[] { "MM/dd/yyyy", "M/d/yyyy", "MM/dd/yy", "M/d/yy", "M/d/yyyy H:mm:ss", "M/d/yyyy h:mm:ss tt" }; break;
                case 103: case 3: f = new[] { "dd/MM/yyyy", "d/M/yyyy", "dd/MM/yy", "d/M/yy", "d/M/yyyy H:mm:ss", "dd/MM/yyyy HH:mm:ss" }; break;
                case 104: case 4: f = new[] { "dd.MM.yyyy", "d.M.yyyy", "dd.MM.yy" }; break;
                case 105: case 5: f = new[] { "dd-MM-yyyy", "d-M-yyyy", "dd-MM-yy" }; break;
                case 111: case 11: f = new[] { "yyyy/MM/dd", "yyyy/M/d" }; break;
                case 112: case 12: f = new[] { "yyyyMMdd", "yyMMdd" }; break;
            }
            if (f != null && DateTime.TryParseExact(s.Trim(), f, Inv, DateTimeStyles.AllowWhiteSpaces, out d)) return true;
            return Conv.TryDate(s, out d);
        }

        static (string b, int a1, int a2) ParseType(string type)
        {
            type = (type ?? "").Trim().ToLowerInvariant();
            int p = type.IndexOf('(');
            string b = p < 0 ? type : type.Substring(0, p).Trim();
            if (b.EndsWith(" float") && b != "float") b = b.Substring(0, b.Length - 6).Trim();
            int a1 = -2, a2 = -2;
            if (p >= 0)
            {
                var inner = type.Substring(p + 1).TrimEnd(')').Split(',');
                if (inner.Length > 0) a1 = inner[0].Trim() == "max" ? -1 : int.TryParse(inner[0].Trim(), out var x) ? x : -2;
                if (inner.Length > 1) a2 = int.TryParse(inner[1].Trim(), out var y) ? y : -2;
            }
            return (b, a1, a2);
        }

        public static object Convert(string type, object v, object styleObj)
        {
            if (v == null) return null;
            var (b, a1, a2) = ParseType(type);
            int style = styleObj == null ? 0 : (int)L(styleObj);
            switch (b)
            {
                case "varchar": case "nvarchar": case "char": case "nchar": case "text": case "ntext": case "sysname": case "character varying":
                    {
                        string s;
                        if (v is string vs && Conv.IsCanonicalDate(vs) && Conv.TryDate(vs, out var d)) s = DateStyle(d, style);
                        else if (v is double x) s = style == 0 ? FloatText(x) : x.ToString("R", Inv);
                        else s = Str(v);
                        int max = a1 == -2 ? 30 : a1;
                        if (max > 0 && s.Length > max) s = s.Substring(0, max);
                        if ((b == "char" || b == "nchar") && a1 > 0) s = s.PadRight(a1);
                        return s;
                    }
                // The result is not range-checked against the target type. For example, converting
                // 300 to tinyint returns 300 here, where SQL Server raises an arithmetic overflow
                // error.
                case "int": case "bigint": case "smallint": case "tinyint":
                    {
                        if (v is long) return v;
                        if (v is double x) return (long)Math.Truncate(x);
                        if (v is string s)
                        {
                            if (Conv.IsCanonicalDate(s) && Conv.TryDate(s, out var d)) return (long)Math.Round((d - Base1900).TotalDays);
                            s = s.Trim();
                            if (s.Length == 0) return 0L;
                            if (long.TryParse(s, NumberStyles.Integer, Inv, out var l)) return l;
                            if (double.TryParse(s, NumberStyles.Float, Inv, out var dd) && !s.Contains('.') && !s.Contains('e') && !s.Contains('E')) return (long)dd;
                            throw new SqliteException("Conversion failed when converting the varchar value '" + s + "' to data type " + b + ".", 1);
                        }
                        return L(v);
                    }
                case "bit":
                    {
                        if (v is string s && (s.Equals("true", StringComparison.OrdinalIgnoreCase) || s.Equals("false", StringComparison.OrdinalIgnoreCase))) return s.Equals("true", StringComparison.OrdinalIgnoreCase) ? 1L : 0L;
                        return D(v) != 0 ? 1L : 0L;
                    }
                case "decimal": case "numeric": case "money": case "smallmoney":
                    {
                        int scale = b.EndsWith("money") ? 4 : (a2 >= 0 ? a2 : 0);
                        double x;
                        if (v is string s)
                        {
                            if (!double.TryParse(s.Trim(), NumberStyles.Float | NumberStyles.AllowThousands, Inv, out x))
                                throw new SqliteException("Error converting data type varchar to " + b + ".", 1);
                        }
                        else x = D(v);
                        double r = Math.Round(x, Math.Min(15, scale), MidpointRounding.AwayFromZero);
                        return r; // exact numerics are kept as REAL so that division stays fractional
                    }
                case "float": case "real": case "double precision":
                    {
                        if (v is string s)
                        {
                            if (Conv.IsCanonicalDate(s) && Conv.TryDate(s, out var d)) return (d - Base1900).TotalDays;
                            if (!double.TryParse(s.Trim(), NumberStyles.Float, Inv, out var x)) throw new SqliteException("Error converting data type varchar to float.", 1);
                            return x;
                        }
                        return D(v);
                    }
                case "datetime": case "datetime2": case "smalldatetime": case "datetimeoffset": case "date":
                    {
                        DateTime d;
                        if (v is string s) { if (!ParseStyled(s, style, out d)) throw new SqliteException("Conversion failed when converting date and/or time from character string.", 1); }
                        else if (!Conv.TryDate(v, out d)) return null;
                        if (b == "date") d = d.Date;
                        if (b == "smalldatetime") d = new DateTime(d.Year, d.Month, d.Day, d.Hour, d.Minute, 0).AddMinutes(d.Second >= 30 ? 1 : 0);
                        return Conv.DateText(d);
                    }
                case "time":
                    {
                        if (Conv.TryDate(v, out var d)) return d.ToString("HH:mm:ss", Inv);
                        return Str(v);
                    }
                case "uniqueidentifier":
                    {
                        if (v is byte[] gb && gb.Length == 16) return Conv.GuidText(new Guid(gb));
                        if (Guid.TryParse(Str(v).Trim(), out var g)) return Conv.GuidText(g);
                        throw new SqliteException("Conversion failed when converting from a character string to uniqueidentifier.", 1);
                    }
                case "varbinary": case "binary": case "image":
                    if (v is byte[]) return v;
                    if (v is string bs) return Encoding.Latin1.GetBytes(bs);
                    if (v is long bl) { var bytes = BitConverter.GetBytes((int)bl); Array.Reverse(bytes); return bytes; }
                    return v;
            }
            return v;
        }

        static string FloatText(double x)
        {
            // T-SQL's float -> varchar default keeps 6 significant digits
            if (x == Math.Floor(x) && Math.Abs(x) < 1e6) return ((long)x).ToString(Inv);
            string s = x.ToString("G6", Inv);
            if (s.Contains("E")) s = s.Replace("E+0", "e+00").Replace("E-0", "e-00").Replace("E+", "e+").Replace("E-", "e-");
            return s;
        }

        // ------------------------------------------------------------------ catalog helpers

        public static long ObjId(string name)
        {
            uint h = 2166136261;
            foreach (char c in name.ToLowerInvariant()) { h ^= c; h *= 16777619; }
            return (h & 0x3FFFFFFF) + 1000;
        }

        public static string ObjName(string s)
        {
            s = s.Trim();
            var parts = s.Split('.');
            string last = parts[parts.Length - 1].Trim();
            if (last.StartsWith("[") && last.EndsWith("]")) last = last.Substring(1, last.Length - 2);
            if (last.StartsWith("\"") && last.EndsWith("\"")) last = last.Substring(1, last.Length - 2);
            return last;
        }

        public static string TypeName(string decl)
        {
            if (decl == null) return null;
            var (b, _, _) = ParseType(decl);
            return b == "integer" ? "int" : b;
        }

        static object CharLen(string decl)
        {
            if (decl == null) return null;
            var (b, a1, _) = ParseType(decl);
            if (b.Contains("char") || b == "varbinary" || b == "binary")
                return a1 == -2 ? 1L : (long)a1;
            if (b == "ntext") return 1073741823L;
            if (b == "text" || b == "image") return 2147483647L;
            return null;
        }

        static object NumPrec(string decl)
        {
            if (decl == null) return null;
            var (b, a1, _) = ParseType(decl);
            switch (b)
            {
                case "int": case "integer": return 10L;
                case "bigint": return 19L;
                case "smallint": return 5L;
                case "tinyint": return 3L;
                case "float": return 53L;
                case "real": return 24L;
                case "money": return 19L;
                case "smallmoney": return 10L;
                case "decimal": case "numeric": return a1 > 0 ? (long)a1 : 18L;
            }
            return null;
        }

        static object NumScale(string decl)
        {
            if (decl == null) return null;
            var (b, _, a2) = ParseType(decl);
            switch (b)
            {
                case "int": case "integer": case "bigint": case "smallint": case "tinyint": return 0L;
                case "money": case "smallmoney": return 4L;
                case "decimal": case "numeric": return a2 >= 0 ? (long)a2 : 0L;
            }
            return null;
        }

        static object ColLength(string decl)
        {
            if (decl == null) return null;
            var (b, a1, _) = ParseType(decl);
            switch (b)
            {
                case "int": case "integer": return 4L;
                case "bigint": case "float": case "money": case "datetime": return 8L;
                case "smallint": return 2L;
                case "tinyint": case "bit": return 1L;
                case "real": case "smallmoney": case "smalldatetime": return 4L;
                case "uniqueidentifier": return 16L;
                case "date": return 3L;
                case "datetime2": return 8L;
                // The length is 9 whatever the declared precision. SQL Server gives 5 to 17 bytes
                // depending on precision.
                case "decimal": case "numeric": return 9L;
                case "nvarchar": case "nchar": return a1 == -1 ? -1L : a1 == -2 ? 2L : 2L * a1;
                case "varchar": case "char": case "varbinary": case "binary": return a1 == -1 ? -1L : a1 == -2 ? 1L : (long)a1;
                case "ntext": case "text": case "image": return 16L;
            }
            return null;
        }

        static object TypeId(string decl)
        {
            if (decl == null) return null;
            var (b, _, _) = ParseType(decl);
            switch (b)
            {
                case "int": case "integer": return 56L; case "bigint": return 127L; case "smallint": return 52L; case "tinyint": return 48L;
                case "bit": return 104L; case "float": return 62L; case "real": return 59L; case "money": return 60L; case "smallmoney": return 122L;
                case "decimal": return 106L; case "numeric": return 108L; case "datetime": return 61L; case "smalldatetime": return 58L;
                case "date": return 40L; case "datetime2": return 42L; case "time": return 41L; case "uniqueidentifier": return 36L;
                case "nvarchar": return 231L; case "varchar": return 167L; case "nchar": return 239L; case "char": return 175L;
                case "ntext": return 99L; case "text": return 35L; case "image": return 34L; case "varbinary": return 165L; case "binary": return 173L; case "xml": return 241L;
            }
            // Unknown type names give the nvarchar id here. SQL Server's TYPE_ID returns NULL for
            // a type that does not exist.
            return 231L;
        }
    }
}
