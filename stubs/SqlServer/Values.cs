// Stand-in for SQL Server written for this project: reading typed parameter values
// from the wire, writing typed result-set columns, and the value conventions used in
// the SQLite files (datetime as 'yyyy-MM-dd HH:mm:ss.fff' text, uniqueidentifier as
// upper-case canonical text, bit as 0/1, decimal/money as numbers).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;

namespace SqlServerStandIn
{
    /// <summary>
    /// Converts between TDS values and the project's SQLite storage conventions. ReadTypedValue
    /// decodes one RPC parameter by its type byte into a long, double, bool, decimal, string, Guid,
    /// DateTime, TimeSpan or byte array, and ToSqlite maps those onto the stored forms.
    /// WriteColMetadata, WriteRow and WriteValue encode a ResultSet's columns and rows into a
    /// TokenWriter, using the To* and Try* helpers to coerce whatever SQLite returned. For most
    /// column kinds, a value that cannot be coerced is written as NULL rather than raising the
    /// conversion error SQL Server would give.
    /// </summary>
    enum ColKind { Int, TinyInt, SmallInt, BigInt, Bit, Float, Real, Decimal, Money, NVarChar, DateTime, Date, Guid, VarBinary }

    sealed class ResultColumn
    {
        public string Name;
        public ColKind Kind;
        public byte Precision = 18, Scale;
        public bool Plp; // nvarchar(max)/varbinary(max) in the wire format
    }

    sealed class ResultSet
    {
        public List<ResultColumn> Columns = new List<ResultColumn>();
        public List<object[]> Rows = new List<object[]>();
    }

    static class Conv
    {
        public const string DateFormat = "yyyy-MM-dd HH:mm:ss.fff";
        static readonly Regex GuidRe = new Regex(@"^\{?[0-9A-Fa-f]{8}-[0-9A-Fa-f]{4}-[0-9A-Fa-f]{4}-[0-9A-Fa-f]{4}-[0-9A-Fa-f]{12}\}?$", RegexOptions.Compiled);
        static readonly Regex CanonDateRe = new Regex(@"^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$", RegexOptions.Compiled);
        static readonly Regex CanonGuidRe = new Regex(@"^[0-9A-F]{8}-[0-9A-F]{4}-[0-9A-F]{4}-[0-9A-F]{4}-[0-9A-F]{12}$", RegexOptions.Compiled);
        static readonly DateTime Base1900 = new DateTime(1900, 1, 1);

        static readonly Regex DateLitRe = new Regex(@"^\d{4}[-/]\d{1,2}[-/]\d{1,2}([ T]\d{1,2}:\d{2}(:\d{2}(\.\d{1,7})?)?)?$", RegexOptions.Compiled);
        public static bool LooksDateLiteral(string s) => s != null && s.Length >= 8 && s.Length <= 27 && DateLitRe.IsMatch(s.Trim());
        public static bool LooksGuid(string s) => s != null && s.Length >= 36 && s.Length <= 38 && GuidRe.IsMatch(s);
        public static bool IsCanonicalDate(string s) => s != null && s.Length == 23 && CanonDateRe.IsMatch(s);
        public static bool IsCanonicalGuid(string s) => s != null && s.Length == 36 && CanonGuidRe.IsMatch(s);
        public static string GuidText(Guid g) => g.ToString("D").ToUpperInvariant();
        public static string DateText(DateTime d) => d.ToString(DateFormat, CultureInfo.InvariantCulture);

        /// <summary>Parses the date/time forms T-SQL accepts in practice.</summary>
        public static bool TryDate(object v, out DateTime d)
        {
            d = default;
            switch (v)
            {
                case null: return false;
                case DateTime dt: d = dt; return true;
                case long l: d = Base1900.AddDays(l); return true;
                case double f: d = Base1900.AddDays(f); return true;
                case string s:
                    s = s.Trim();
                    if (s.Length == 0) { d = Base1900; return true; }
                    string[] fmts = { "yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-dd HH:mm", "yyyyMMdd", "yyyy-MM-dd HH:mm:ss.fffffff", "yyyy-MM-ddTHH:mm:ss.fffffff", "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss" };
                    if (DateTime.TryParseExact(s, fmts, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out d)) return true;
                    if (DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, out d)) return true;
                    return false;
            }
            return false;
        }

        public static bool TryNumber(object v, out double d)
        {
            d = 0;
            switch (v)
            {
                case long l: d = l; return true;
                case double f: d = f; return true;
                case string s: return double.TryParse(s.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out d);
            }
            return false;
        }

        /// <summary>Turns a client value into what is stored/bound in SQLite.</summary>
        public static object ToSqlite(object v)
        {
            switch (v)
            {
                case null: return DBNull.Value;
                case DBNull _: return DBNull.Value;
                case Guid g: return GuidText(g);
                case DateTime d: return DateText(d);
                case bool b: return b ? 1L : 0L;
                case decimal m: return decimal.Truncate(m) == m && Math.Abs(m) < 9e18m ? (object)(long)m : (double)m;
                case byte b: return (long)b;
                case short s: return (long)s;
                case int i: return (long)i;
                case float f: return (double)f;
                case TimeSpan t: return t.ToString();
                case string s:
                    if (LooksGuid(s)) return GuidText(Guid.Parse(s));
                    return s;
            }
            return v;
        }

        // ---------------------------------------------------------------- reading RPC parameter values

        public static object ReadTypedValue(ByteReader r, out string typeName)
        {
            byte t = r.Byte();
            int len;
            switch (t)
            {
                case 0x1F: typeName = "null"; return null;
                case 0x30: typeName = "tinyint"; return (long)r.Byte();
                case 0x34: typeName = "smallint"; return (long)r.Short();
                case 0x38: typeName = "int"; return (long)r.Int();
                case 0x7F: typeName = "bigint"; return r.Long();
                case 0x32: typeName = "bit"; return r.Byte() != 0;
                case 0x3B: typeName = "real"; return (double)BitConverter.ToSingle(r.Bytes(4), 0);
                case 0x3E: typeName = "float"; return BitConverter.ToDouble(r.Bytes(8), 0);
                case 0x3D: typeName = "datetime"; return ReadDateTime(r, 8);
                case 0x3A: typeName = "smalldatetime"; return ReadDateTime(r, 4);
                case 0x3C: typeName = "money"; return ReadMoney(r, 8);
                case 0x7A: typeName = "smallmoney"; return ReadMoney(r, 4);
                case 0x26: // INTN
                    r.Byte(); len = r.Byte(); typeName = len == 8 ? "bigint" : len == 2 ? "smallint" : len == 1 ? "tinyint" : "int";
                    switch (len) { case 0: return null; case 1: return (long)r.Byte(); case 2: return (long)r.Short(); case 4: return (long)r.Int(); default: return r.Long(); }
                case 0x68: r.Byte(); typeName = "bit"; len = r.Byte(); return len == 0 ? null : (object)(r.Byte() != 0);
                case 0x6D: r.Byte(); len = r.Byte(); typeName = "float";
                    if (len == 0) return null;
                    return len == 4 ? (double)BitConverter.ToSingle(r.Bytes(4), 0) : BitConverter.ToDouble(r.Bytes(8), 0);
                case 0x6E: r.Byte(); len = r.Byte(); typeName = "money"; return len == 0 ? null : (object)ReadMoney(r, len);
                case 0x6F: r.Byte(); len = r.Byte(); typeName = "datetime"; return len == 0 ? null : (object)ReadDateTime(r, len);
                case 0x6A:
                case 0x6C:
                    {
                        r.Byte(); byte prec = r.Byte(); byte scale = r.Byte(); typeName = "decimal";
                        len = r.Byte();
                        if (len == 0) return null;
                        byte sign = r.Byte();
                        var mag = r.Bytes(len - 1);
                        var b = new byte[16]; Buffer.BlockCopy(mag, 0, b, 0, Math.Min(16, mag.Length));
                        int lo = BitConverter.ToInt32(b, 0), mid = BitConverter.ToInt32(b, 4), hi = BitConverter.ToInt32(b, 8);
                        decimal m;
                        // A magnitude needing more than 96 bits goes through double, so digits
                        // beyond a double's precision are lost, unlike SQL Server, which keeps all
                        // 38 digits of a decimal.
                        if (BitConverter.ToInt32(b, 12) != 0) m = (decimal)(double.Parse(new System.Numerics.BigInteger(b).ToString()) / Math.Pow(10, scale));
                        else m = new decimal(lo, mid, hi, sign == 0, scale);
                        return m;
                    }
                case 0x24: r.Byte(); len = r.Byte(); typeName = "uniqueidentifier"; return len == 0 ? null : (object)new Guid(r.Bytes(16));
                case 0x28: typeName = "date"; len = r.Byte(); return len == 0 ? null : (object)ReadDate3(r);
                case 0x29: { byte sc = r.Byte(); typeName = "time"; len = r.Byte(); if (len == 0) return null; return new TimeSpan(ReadTimeTicks(r, len, sc)); }
                case 0x2A:
                    {
                        byte sc = r.Byte(); typeName = "datetime2"; len = r.Byte(); if (len == 0) return null;
                        long ticks = ReadTimeTicks(r, len - 3, sc); var d = ReadDate3(r); return d.AddTicks(ticks);
                    }
                case 0x2B:
                    {
                        byte sc = r.Byte(); typeName = "datetimeoffset"; len = r.Byte(); if (len == 0) return null;
                        long ticks = ReadTimeTicks(r, len - 5, sc); var d = ReadDate3(r); short off = r.Short();
                        // The offset is folded into the returned DateTime and then discarded,
                        // whereas SQL Server keeps it as part of a datetimeoffset value.
                        return d.AddTicks(ticks).AddMinutes(off);
                    }
                case 0xE7: case 0xEF: case 0xA7: case 0xAF:
                    {
                        bool uni = t == 0xE7 || t == 0xEF;
                        typeName = uni ? "nvarchar" : "varchar";
                        int max = r.UShort(); r.Bytes(5);
                        byte[] data;
                        if (max == 0xFFFF) data = r.Plp();
                        else { int n = r.UShort(); data = n == 0xFFFF ? null : r.Bytes(n); }
                        if (data == null) return null;
                        return uni ? Encoding.Unicode.GetString(data) : Ansi.GetString(data);
                    }
                case 0xA5: case 0xAD:
                    {
                        typeName = "varbinary";
                        int max = r.UShort();
                        if (max == 0xFFFF) return r.Plp();
                        int n = r.UShort(); return n == 0xFFFF ? null : r.Bytes(n);
                    }
                case 0x63: case 0x23: case 0x22:
                    {
                        typeName = t == 0x63 ? "ntext" : t == 0x23 ? "text" : "image";
                        r.Int(); if (t != 0x22) r.Bytes(5);
                        int n = r.Int();
                        if (n == -1) return null;
                        var data = r.Bytes(n);
                        if (t == 0x63) return Encoding.Unicode.GetString(data);
                        if (t == 0x23) return Ansi.GetString(data);
                        return data;
                    }
                case 0xF1:
                    {
                        typeName = "xml";
                        byte schema = r.Byte();
                        if (schema != 0) { r.BVarChar(); r.BVarChar(); r.USVarChar(); }
                        var data = r.Plp(); return data == null ? null : Encoding.Unicode.GetString(data);
                    }
                case 0x62:
                    {
                        typeName = "sql_variant"; r.Int(); int n = r.Int(); if (n == 0) return null;
                        var inner = new ByteReader(r.Bytes(n));
                        return ReadVariant(inner);
                    }
            }
            // Any type byte not listed above throws, so parameters that SQL Server accepts, such
            // as table-valued ones, fail here.
            throw new NotSupportedException("parameter type 0x" + t.ToString("X2") + " is not handled by this stand-in");
        }

        static object ReadVariant(ByteReader r)
        {
            byte t = r.Byte(); byte props = r.Byte();
            switch (t)
            {
                case 0x38: return (long)r.Int();
                case 0x7F: return r.Long();
                case 0xE7: case 0xA7: { r.Bytes(5); r.UShort(); var d = r.Bytes(r.Remaining); return t == 0xE7 ? Encoding.Unicode.GetString(d) : Ansi.GetString(d); }
                case 0x3E: return BitConverter.ToDouble(r.Bytes(8), 0);
                case 0x3D: return ReadDateTime(r, 8);
                case 0x24: return new Guid(r.Bytes(16));
                case 0x32: return r.Byte() != 0;
            }
            // A sql_variant whose base type is not listed above comes back as null, whereas SQL
            // Server keeps the value.
            return null;
        }

        public static Encoding Ansi = Encoding.Latin1;

        static decimal ReadMoney(ByteReader r, int len)
        {
            long v;
            if (len == 4) v = r.Int();
            else { long hi = r.Int(); uint lo = r.UInt(); v = (hi << 32) | lo; }
            return v / 10000m;
        }

        static DateTime ReadDateTime(ByteReader r, int len)
        {
            if (len == 4) { int days = r.UShort(); int mins = r.UShort(); return Base1900.AddDays(days).AddMinutes(mins); }
            int d = r.Int(); uint ticks = r.UInt();
            return Base1900.AddDays(d).AddTicks((long)Math.Round(ticks * (10_000_000.0 / 300.0)));
        }

        static DateTime ReadDate3(ByteReader r)
        {
            int days = r.Byte() | (r.Byte() << 8) | (r.Byte() << 16);
            return DateTime.MinValue.AddDays(days);
        }

        static long ReadTimeTicks(ByteReader r, int len, byte scale)
        {
            long v = 0;
            for (int i = 0; i < len; i++) v |= (long)r.Byte() << (8 * i);
            for (int i = scale; i < 7; i++) v *= 10;
            return v;
        }

        // ---------------------------------------------------------------- writing result sets

        public static void WriteColMetadata(TokenWriter w, List<ResultColumn> cols)
        {
            w.Byte(Tok.ColMetadata);
            w.UShort(cols.Count);
            foreach (var c in cols)
            {
                w.UInt(0); // user type
                w.UShort(0x0001 | 0x0008); // nullable, updateable unknown
                WriteTypeInfo(w, c);
                w.BVarChar(c.Name ?? "");
            }
        }

        public static void WriteTypeInfo(TokenWriter w, ResultColumn c)
        {
            switch (c.Kind)
            {
                case ColKind.Int: w.Byte(0x26); w.Byte(4); break;
                case ColKind.TinyInt: w.Byte(0x26); w.Byte(1); break;
                case ColKind.SmallInt: w.Byte(0x26); w.Byte(2); break;
                case ColKind.BigInt: w.Byte(0x26); w.Byte(8); break;
                case ColKind.Bit: w.Byte(0x68); w.Byte(1); break;
                case ColKind.Float: w.Byte(0x6D); w.Byte(8); break;
                case ColKind.Real: w.Byte(0x6D); w.Byte(4); break;
                case ColKind.Money: w.Byte(0x6E); w.Byte(8); break;
                case ColKind.Decimal: w.Byte(0x6A); w.Byte(17); w.Byte(c.Precision); w.Byte(c.Scale); break;
                case ColKind.DateTime: w.Byte(0x6F); w.Byte(8); break;
                case ColKind.Date: w.Byte(0x28); break;
                case ColKind.Guid: w.Byte(0x24); w.Byte(16); break;
                case ColKind.VarBinary: w.Byte(0xA5); w.UShort(c.Plp ? 0xFFFF : 8000); break;
                // Every string column is described with the same fixed collation, whereas SQL
                // Server sends each column's own collation.
                default: w.Byte(0xE7); w.UShort(c.Plp ? 0xFFFF : 8000); w.Bytes(Tok.Collation); break;
            }
        }

        public static void WriteRow(TokenWriter w, List<ResultColumn> cols, object[] row)
        {
            w.Byte(Tok.Row);
            for (int i = 0; i < cols.Count; i++) WriteValue(w, cols[i], row[i]);
        }

        public static void WriteValue(TokenWriter w, ResultColumn c, object v)
        {
            if (v is DBNull) v = null;
            switch (c.Kind)
            {
                case ColKind.Int: case ColKind.TinyInt: case ColKind.SmallInt: case ColKind.BigInt:
                    {
                        int size = c.Kind == ColKind.Int ? 4 : c.Kind == ColKind.TinyInt ? 1 : c.Kind == ColKind.SmallInt ? 2 : 8;
                        if (!ToLong(v, out long l)) { w.Byte(0); return; }
                        w.Byte((byte)size);
                        if (size == 1) w.Byte((byte)l); else if (size == 2) w.UShort((ushort)(short)l); else if (size == 4) w.Int((int)l); else w.Long(l);
                        return;
                    }
                case ColKind.Bit:
                    {
                        if (v == null) { w.Byte(0); return; }
                        bool b;
                        // A non-numeric string other than "true" becomes 0 here, where SQL Server
                        // raises a conversion error.
                        if (ToLong(v, out long l)) b = l != 0; else b = v is string s && (s.Equals("true", StringComparison.OrdinalIgnoreCase));
                        w.Byte(1); w.Byte((byte)(b ? 1 : 0)); return;
                    }
                case ColKind.Float: case ColKind.Real:
                    {
                        if (!TryNumber(v, out double d)) { w.Byte(0); return; }
                        if (c.Kind == ColKind.Real) { w.Byte(4); w.Bytes(BitConverter.GetBytes((float)d)); }
                        else { w.Byte(8); w.Bytes(BitConverter.GetBytes(d)); }
                        return;
                    }
                case ColKind.Money:
                    {
                        // A value outside money's range is sent as NULL instead of raising SQL
                        // Server's arithmetic overflow error.
                        if (!ToDecimal(v, out decimal m) || Math.Abs(m) > 922337203685477m) { w.Byte(0); return; }
                        long units = (long)Math.Round(m * 10000m);
                        w.Byte(8); w.Int((int)(units >> 32)); w.UInt((uint)units); return;
                    }
                case ColKind.Decimal:
                    {
                        if (!ToDecimal(v, out decimal m)) { w.Byte(0); return; }
                        m = Math.Round(m, Math.Min((int)c.Scale, 28), MidpointRounding.AwayFromZero);
                        decimal scaled;
                        try { scaled = decimal.Truncate(Math.Abs(m) * Pow10(c.Scale)); }
                        catch (OverflowException) { w.Byte(0); return; }
                        int[] bits = decimal.GetBits(scaled);
                        w.Byte(17); w.Byte((byte)(m < 0 ? 0 : 1));
                        w.Int(bits[0]); w.Int(bits[1]); w.Int(bits[2]); w.Int(0);
                        return;
                    }
                case ColKind.DateTime:
                    {
                        if (!TryDate(v, out DateTime d)) { w.Byte(0); return; }
                        // Earlier dates are raised to 1753-01-01, where SQL Server rejects values
                        // outside the datetime range.
                        if (d < new DateTime(1753, 1, 1)) d = new DateTime(1753, 1, 1);
                        int days = (int)(d.Date - Base1900).TotalDays;
                        uint ticks = (uint)Math.Round((d - d.Date).Ticks / (10_000_000.0 / 300.0));
                        if (ticks >= 25920000) ticks = 25919999;
                        w.Byte(8); w.Int(days); w.UInt(ticks); return;
                    }
                case ColKind.Date:
                    {
                        if (!TryDate(v, out DateTime d)) { w.Byte(0); return; }
                        int days = (int)(d.Date - DateTime.MinValue).TotalDays;
                        w.Byte(3); w.Byte((byte)days); w.Byte((byte)(days >> 8)); w.Byte((byte)(days >> 16)); return;
                    }
                case ColKind.Guid:
                    {
                        Guid g;
                        if (v is byte[] gb && gb.Length == 16) g = new Guid(gb);
                        else if (v == null || !Guid.TryParse(v.ToString().Trim(), out g)) { w.Byte(0); return; }
                        w.Byte(16); w.Bytes(g.ToByteArray()); return;
                    }
                case ColKind.VarBinary:
                    {
                        byte[] b = v == null ? null : v as byte[] ?? Encoding.Unicode.GetBytes(Text(v));
                        WriteVar(w, c.Plp, b); return;
                    }
                default:
                    {
                        byte[] b = v == null ? null : Encoding.Unicode.GetBytes(Text(v));
                        WriteVar(w, c.Plp, b); return;
                    }
            }
        }

        static void WriteVar(TokenWriter w, bool plp, byte[] b)
        {
            if (plp)
            {
                if (b == null) { w.ULong(0xFFFFFFFFFFFFFFFFUL); return; }
                w.ULong((ulong)b.Length);
                if (b.Length > 0) { w.Int(b.Length); w.Bytes(b); }
                w.Int(0);
            }
            else
            {
                if (b == null) { w.UShort(0xFFFF); return; }
                w.UShort(b.Length); w.Bytes(b);
            }
        }

        static decimal Pow10(int n) { decimal r = 1; for (int i = 0; i < n && i < 28; i++) r *= 10; return r; }

        public static bool ToLong(object v, out long l)
        {
            l = 0;
            switch (v)
            {
                case null: return false;
                case long x: l = x; return true;
                case double d: l = (long)Math.Truncate(d); return true;
                case bool b: l = b ? 1 : 0; return true;
                case string s:
                    if (long.TryParse(s.Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, out l)) return true;
                    if (double.TryParse(s.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out var dd)) { l = (long)dd; return true; }
                    if (s.Equals("true", StringComparison.OrdinalIgnoreCase)) { l = 1; return true; }
                    if (s.Equals("false", StringComparison.OrdinalIgnoreCase)) { l = 0; return true; }
                    return false;
            }
            return false;
        }

        public static bool ToDecimal(object v, out decimal m)
        {
            m = 0;
            switch (v)
            {
                case null: return false;
                case long l: m = l; return true;
                case double d:
                    if (double.IsNaN(d) || double.IsInfinity(d)) return false;
                    try { m = (decimal)d; } catch { return false; }
                    return true;
                case string s: return decimal.TryParse(s.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture, out m);
            }
            return false;
        }

        public static string Text(object v)
        {
            switch (v)
            {
                case null: return null;
                case double d: return d.ToString("R", CultureInfo.InvariantCulture);
                case byte[] b: return Encoding.Unicode.GetString(b);
                default: return Convert.ToString(v, CultureInfo.InvariantCulture);
            }
        }
    }
}
