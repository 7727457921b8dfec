// Part of the SQL Server stand-in (see Program.cs): SQL Server's data types and their conversions,
// and the errors it returns.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Numerics;
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn
{
    /// <summary>An error the way SQL Server reports it: number, severity and message.</summary>
    sealed class TsqlError : Exception
    {
        public readonly int Number; public readonly byte Class;
        public TsqlError(int number, string message, byte cls = 16) : base(message) { Number = number; Class = cls; }
    }

    /// <summary>A T-SQL data type: base name (lower case), length (-1 for max), precision and scale.</summary>
    sealed class TType
    {
        public readonly string Name; public readonly int Length; public readonly int Precision, Scale;
        public TType(string name, int length = 0, int precision = 0, int scale = 0) { Name = name; Length = length; Precision = precision; Scale = scale; }

        public static readonly TType Int = new("int"), BigInt = new("bigint"), Bit = new("bit"), Float = new("float"),
            Money = new("money"), DateTime = new("datetime"), NVarChar = new("nvarchar", 4000), VarChar = new("varchar", 8000),
            VarBinary = new("varbinary", 8000), Guid = new("uniqueidentifier"), Identity = new("numeric", 0, 38, 0);

        public bool IsString => Name is "char" or "varchar" or "nchar" or "nvarchar" or "text" or "ntext" or "xml";
        public bool IsUnicode => Name is "nchar" or "nvarchar" or "ntext" or "xml";
        public bool IsInteger => Name is "int" or "bigint" or "smallint" or "tinyint";
        public bool IsDate => Name is "datetime" or "smalldatetime" or "date" or "datetime2";
        public bool IsBinary => Name is "binary" or "varbinary" or "image" or "timestamp" or "rowversion";
        public bool IsExact => IsInteger || Name is "bit" or "money" or "smallmoney" or "decimal" or "numeric";
        public bool IsNumeric => IsExact || Name is "float" or "real";
        public bool IsLob => Length == -1 || Name is "text" or "ntext" or "image" or "xml";

        /// <summary>The declared type as stored in the SQLite schema, e.g. nvarchar(50), decimal(18,2).</summary>
        public string Decl => Name is "decimal" or "numeric" ? $"{Name}({Precision},{Scale})"
            : (Name is "char" or "varchar" or "nchar" or "nvarchar" or "binary" or "varbinary") && Length != 0
                ? $"{Name}({Length})" : Name;
        public override string ToString() => Decl;

        static readonly ConcurrentDictionary<string, TType> cache = new(StringComparer.OrdinalIgnoreCase);

        /// <summary>Reads a declared type; INTEGER (SQLite's identity columns) is int. Null when not a T-SQL type.</summary>
        public static TType Parse(string decl)
        {
            if (string.IsNullOrWhiteSpace(decl)) return null;
            return cache.GetOrAdd(decl.Trim(), d =>
            {
                string n = d, a = null;
                int p = d.IndexOf('(');
                if (p > 0) { n = d[..p].Trim(); a = d[(p + 1)..].TrimEnd(')', ' '); }
                n = n.Trim('[', ']').ToLowerInvariant();
                if (n == "integer") n = "int";
                if (n == "sysname") return new TType("nvarchar", 128);
                if (n == "rowversion") n = "timestamp";
                if (!Known(n)) return null;
                var parts = a?.Split(',');
                int Arg(int i, int def) => parts != null && parts.Length > i
                    ? (parts[i].Trim().Equals("max", StringComparison.OrdinalIgnoreCase) ? -1 : int.Parse(parts[i].Trim())) : def;
                if (n is "decimal" or "numeric") return new TType(n, 0, Arg(0, 18), Arg(1, 0));
                if (n is "char" or "varchar" or "nchar" or "nvarchar" or "binary" or "varbinary") return new TType(n, Arg(0, 1));
                return new TType(n);
            });
        }

        static bool Known(string n) => n is "int" or "bigint" or "smallint" or "tinyint" or "bit" or "money" or "smallmoney"
            or "decimal" or "numeric" or "float" or "real" or "datetime" or "smalldatetime" or "date" or "datetime2" or "time"
            or "char" or "varchar" or "nchar" or "nvarchar" or "text" or "ntext" or "xml" or "binary" or "varbinary" or "image"
            or "timestamp" or "uniqueidentifier" or "sql_variant";

        /// <summary>The type a declaration names; inCast: a character type without length is 30 long (else 1).</summary>
        public static TType From(DataTypeReference r, bool inCast = false)
        {
            if (r == null) return null;
            string name = r.Name.BaseIdentifier.Value;
            if (r is ParameterizedDataTypeReference p && p.Parameters.Count > 0)
                name += "(" + string.Join(",", p.Parameters.Select(x => x.Value)) + ")";
            else if (inCast && Parse(name) is { IsString: true, IsLob: false }) name += "(30)";
            if (r is SqlDataTypeReference s && s.SqlDataTypeOption == SqlDataTypeOption.Float && s.Parameters.Count > 0)
                name = int.Parse(s.Parameters[0].Value) <= 24 ? "real" : "float";
            return Parse(name) ?? throw new TsqlError(2715, $"Column, parameter, or variable: Cannot find data type {r.Name.BaseIdentifier.Value}.");
        }

        static readonly string[] precedence = { "datetime2", "datetime", "smalldatetime", "date", "float", "real", "decimal", "numeric",
            "money", "smallmoney", "bigint", "int", "smallint", "tinyint", "bit", "ntext", "text", "uniqueidentifier", "nvarchar", "nchar", "varchar", "char", "varbinary", "binary" };
        /// <summary>The type of a mixed expression: the operand whose type SQL Server ranks higher.</summary>
        public static TType Higher(TType a, TType b)
        {
            if (a == null) return b; if (b == null) return a;
            int ia = Array.IndexOf(precedence, a.Name), ib = Array.IndexOf(precedence, b.Name);
            // sql_variant and xml are missing from this ranking, so mixing one of them with a
            // ranked type gives the ranked type here, while SQL Server ranks sql_variant and xml
            // above every type listed. Two decimals or numerics of the same rank also come back as
            // the first operand unchanged, rather than with a precision and scale combined from
            // both as SQL Server derives them.
            if (ia < 0) return b; if (ib < 0) return a;
            if (ia == ib && a.IsString) return a.Length == -1 || (b.Length != -1 && a.Length >= b.Length) ? a : b;
            return ia <= ib ? a : b;
        }
    }

    /// <summary>
    /// Values as kept in SQLite: long (integers, bit), double (money, decimal, float), string (text, dates as
    /// yyyy-MM-dd HH:mm:ss.fff, uniqueidentifier in upper case), byte[] (binary), null.
    /// </summary>
    static class Conv
    {
        public static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        [ThreadStatic] public static bool Mdy;   // SET DATEFORMAT mdy; day-first otherwise (the product's British servers)
        static readonly DateTime Base1900 = new(1900, 1, 1);
        static Conv() { Encoding.RegisterProvider(CodePagesEncodingProvider.Instance); }
        public static Encoding Ansi => Encoding.GetEncoding(1252);

        /// <summary>
        /// Only milliseconds are kept. A datetime2 therefore loses its 100-nanosecond digits, and a
        /// datetime keeps any millisecond, whereas SQL Server rounds datetime to steps of .000,
        /// .003 and .007 seconds.
        /// </summary>
        public static string StoredDate(DateTime d) => d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv);
        public static string Now() => StoredDate(System.DateTime.Now);

        /// <summary>Takes a CLR value (from the wire or SQLite) to its stored form, without a target type.</summary>
        public static object Norm(object v) => v switch
        {
            null or DBNull => null,
            bool b => b ? 1L : 0L,
            byte or sbyte or short or ushort or int or uint or long => Convert.ToInt64(v),
            decimal m => (double)m,
            float f => (double)f,
            DateTime d => StoredDate(d),
            Guid g => g.ToString("D").ToUpperInvariant(),
            _ => v
        };

        static TsqlError Fail(object v, TType t) => t.IsDate
            ? new TsqlError(241, "Conversion failed when converting date and/or time from character string.")
            : new TsqlError(245, $"Conversion failed when converting the {(v is string ? "varchar " : "")}value '{v}' to data type {t.Name}.");

        /// <summary>Converts a value to type t the way SQL Server converts implicitly or with CAST/CONVERT.</summary>
        public static object To(TType t, object v, TType src = null, int style = -1, bool cast = false)
        {
            v = Norm(v);
            if (v == null || t == null) return v;
            switch (t.Name)
            {
                case "bit":
                    if (v is string bs)
                    {
                        bs = bs.Trim();
                        if (bs.Equals("true", StringComparison.OrdinalIgnoreCase)) return 1L;
                        if (bs.Equals("false", StringComparison.OrdinalIgnoreCase)) return 0L;
                        if (double.TryParse(bs, NumberStyles.Float, Inv, out var bd)) return bd != 0 ? 1L : 0L;
                        throw Fail(v, t);
                    }
                    return v is byte[] ? throw Fail(v, t) : Convert.ToDouble(v, Inv) != 0 ? 1L : 0L;
                case "tinyint": case "smallint": case "int": case "bigint":
                    {
                        long l;
                        if (v is long lv) l = lv;
                        else if (v is double d) l = (long)Math.Truncate(d);
                        else if (v is string s)
                        {
                            s = s.Trim();
                            if (s.Length == 0) l = 0;
                            else if (src != null && src.IsDate) l = (long)Math.Floor((ParseDate(s) - Base1900).TotalDays + 0.5);
                            else if (!long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, out l)) throw Fail(v, t);
                        }
                        else throw Fail(v, t);
                        var (lo, hi) = t.Name switch { "tinyint" => (0L, 255L), "smallint" => (short.MinValue, (long)short.MaxValue), "int" => (int.MinValue, (long)int.MaxValue), _ => (long.MinValue, long.MaxValue) };
                        if (l < lo || l > hi) throw new TsqlError(8115, $"Arithmetic overflow error converting expression to data type {t.Name}.");
                        return l;
                    }
                case "money": case "smallmoney": case "decimal": case "numeric": case "float": case "real":
                    {
                        double d;
                        if (v is long lv) d = lv;
                        else if (v is double dv) d = dv;
                        else if (v is string s)
                        {
                            s = s.Trim();
                            if (t.Name is "money" or "smallmoney") s = s.TrimStart('£', '$', '€').Replace(",", "");
                            if (s.Length == 0 && t.Name is not ("decimal" or "numeric")) d = 0;
                            else if (src != null && src.IsDate) d = (ParseDate(s) - Base1900).TotalDays;
                            else if (!double.TryParse(s, NumberStyles.Float, Inv, out d)) throw Fail(v, t);
                        }
                        else throw Fail(v, t);
                        // Money and decimal are held as rounded doubles, not as SQL Server's exact
                        // fixed-point values. A decimal is only rounded to its scale and never
                        // checked against its precision, so 12345 cast to decimal(3,0) comes back
                        // as 12345, where SQL Server raises error 8115. The money and smallmoney
                        // ranges are not checked either.
                        return t.Name switch
                        {
                            "money" or "smallmoney" => Math.Round(d, 4, MidpointRounding.AwayFromZero),
                            "decimal" or "numeric" => Math.Round(d, t.Scale, MidpointRounding.AwayFromZero),
                            "real" => (double)(float)d,
                            _ => d
                        };
                    }
                case "datetime": case "smalldatetime": case "date": case "datetime2":
                    {
                        DateTime d;
                        if (v is string s) d = ParseDate(s, style);
                        else if (v is long or double) d = Base1900.AddDays(Convert.ToDouble(v, Inv));
                        else throw Fail(v, t);
                        if (t.Name == "date") d = d.Date;
                        if (t.Name == "smalldatetime") d = new DateTime(d.Year, d.Month, d.Day, d.Hour, d.Minute, 0).AddMinutes(d.Second >= 30 ? 1 : 0);
                        return StoredDate(d);
                    }
                case "uniqueidentifier":
                    if (v is byte[] gb && gb.Length == 16) return new Guid(gb).ToString("D").ToUpperInvariant();
                    if (v is string gs && System.Guid.TryParse(gs.Trim(), out var g)) return g.ToString("D").ToUpperInvariant();
                    throw new TsqlError(8169, "Conversion failed when converting from a character string to uniqueidentifier.");
                case "binary": case "varbinary": case "image": case "timestamp":
                    {
                        byte[] b = v switch
                        {
                            byte[] x => x,
                            string s => (src != null && src.IsUnicode ? Encoding.Unicode : Ansi).GetBytes(s),
                            long l => BitConverter.GetBytes((int)l).Reverse().ToArray(),
                            _ => throw Fail(v, t)
                        };
                        if (cast && t.Length > 0 && b.Length > t.Length) b = b[..t.Length];
                        if (t.Name == "binary" && b.Length < t.Length) Array.Resize(ref b, t.Length);
                        return b;
                    }
                case "sql_variant": return v;
                default: // character types
                    {
                        string s = v switch
                        {
                            string x when src != null && src.IsDate && (style >= 0 || cast) => FormatDate(ParseDate(x), style, src.Name),
                            string x => x,
                            long l => src?.Name == "money" ? l.ToString("0.00", Inv) : l.ToString(Inv),
                            double d => src?.Name is "money" or "smallmoney" ? d.ToString("0.00", Inv)
                                      : src?.Name is "decimal" or "numeric" ? d.ToString("F" + src.Scale, Inv)
                                      : src?.Name is "float" or "real" || src == null && d != Math.Floor(d) ? d.ToString("G6", Inv).Replace("E", "e")
                                      : d.ToString("0.############", Inv),
                            byte[] b => (t.IsUnicode ? Encoding.Unicode : Ansi).GetString(b),
                            _ => Convert.ToString(v, Inv)
                        };
                        if (cast && t.Length > 0 && s.Length > t.Length) s = s[..t.Length];
                        if (t.Name is "char" or "nchar" && t.Length > 0 && s.Length < t.Length) s = s.PadRight(t.Length);
                        return s;
                    }
            }
        }

        static readonly string[] isoFormats = {
            "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-dd HH:mm",
            "yyyy-MM-dd", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.FFF", "yyyyMMdd HH:mm", "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss",
            "d MMM yyyy", "d MMMM yyyy", "d MMM yyyy HH:mm:ss", "d MMM yyyy HH:mm:ss:fff", "MMM d yyyy", "MMMM d yyyy", "MMM d yyyy h:mmtt",
            "MMM d yyyy  h:mmtt", "MMM  d yyyy  h:mmtt", "MMM  d yyyy", "HH:mm:ss", "HH:mm" };
        static readonly string[] dmyFormats = { "d/M/yyyy", "d/M/yyyy H:mm:ss", "d/M/yyyy H:mm:ss.FFF", "d/M/yyyy H:mm", "d-M-yyyy", "d.M.yyyy", "d/M/yy", "d-M-yyyy H:mm:ss", "d/M/yyyy h:mm:ss tt" };
        static readonly string[] mdyFormats = dmyFormats.Select(f => f.Replace("d/M", "M/d").Replace("d-M", "M-d").Replace("d.M", "M.d")).ToArray();

        public static DateTime ParseDate(string s, int style = -1)
        {
            s = s.Trim();
            var st = DateTimeStyles.AllowWhiteSpaces;
            if (DateTime.TryParseExact(s, isoFormats, Inv, st, out var d)) return d;
            bool mdy = style is 101 or 110 or 1 or 10 || (style < 0 && Mdy);
            if (DateTime.TryParseExact(s, mdy ? mdyFormats : dmyFormats, Inv, st, out d)) return d;
            throw new TsqlError(241, "Conversion failed when converting date and/or time from character string.");
        }

        /// <summary>CONVERT(varchar, date, style) for the styles in common use.</summary>
        public static string FormatDate(DateTime d, int style, string srcName)
        {
            string f = style switch
            {
                1 => "MM/dd/yy", 101 => "MM/dd/yyyy", 3 => "dd/MM/yy", 103 => "dd/MM/yyyy", 4 => "dd.MM.yy", 104 => "dd.MM.yyyy",
                5 => "dd-MM-yy", 105 => "dd-MM-yyyy", 6 => "dd MMM yy", 106 => "dd MMM yyyy", 7 => "MMM dd, yy", 107 => "MMM dd, yyyy",
                8 or 108 => "HH:mm:ss", 10 => "MM-dd-yy", 110 => "MM-dd-yyyy", 11 => "yy/MM/dd", 111 => "yyyy/MM/dd", 12 => "yyMMdd",
                112 => "yyyyMMdd", 13 or 113 => "dd MMM yyyy HH:mm:ss:fff", 14 or 114 => "HH:mm:ss:fff", 20 or 120 => "yyyy-MM-dd HH:mm:ss",
                21 or 121 => "yyyy-MM-dd HH:mm:ss.fff", 126 => "yyyy-MM-ddTHH:mm:ss.fff", 23 => "yyyy-MM-dd",
                _ => srcName == "date" ? "yyyy-MM-dd" : null
            };
            if (f != null) return d.ToString(f, Inv);
            return d.ToString("MMM", Inv) + " " + d.Day.ToString(Inv).PadLeft(2) + " " + d.Year + " " + d.ToString("h:mmtt", Inv).PadLeft(7);
        }

        /// <summary>Binary form of a decimal for TDS: sign and magnitude scaled by 10^scale.</summary>
        public static BigInteger Scaled(double d, int scale) => new BigInteger(Math.Round((decimal)d * (decimal)Math.Pow(10, scale), 0, MidpointRounding.AwayFromZero));

        /// <summary>The smallest T-SQL type that holds a stored value, for columns whose type nothing declares.</summary>
        public static TType TypeOfValue(object v) => v switch
        {
            long l => l is >= int.MinValue and <= int.MaxValue ? TType.Int : TType.BigInt,
            double => TType.Float,
            byte[] => TType.VarBinary,
            string => TType.NVarChar,
            _ => null
        };

        public static string Literal(object v) => Norm(v) switch
        {
            null => "NULL",
            long l => l.ToString(Inv),
            double d => d.ToString("R", Inv).Contains('.') || d.ToString("R", Inv).Contains('E') ? d.ToString("R", Inv) : d.ToString("R", Inv) + ".0",
            byte[] b => "X'" + Convert.ToHexString(b) + "'",
            object o => "'" + Convert.ToString(o, Inv).Replace("'", "''") + "'"
        };
    }
}
