// Part of the SQL Server stand-in (see Program.cs): the T-SQL functions, collation and system
// views (INFORMATION_SCHEMA, sys.objects) that each SQLite connection gets.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.Json;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn
{
    /// <summary>
    /// What every SQLite connection gets: the T-SQL functions and collation, and the INFORMATION_SCHEMA / sys views
    /// (temporary views over sqlite_master, so they always show the current schema).
    /// </summary>
    static class Catalog
    {
        const string Tables = "main.sqlite_master m WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite%' AND m.name NOT LIKE '\\_\\_%' ESCAPE '\\'";
        const string Cons = "main.sqlite_master m, json_each(_constraints(m.sql)) j WHERE m.type = 'table'";
        /// <summary>
        /// The referenced side is always taken to be the named PRIMARY KEY of the referenced table.
        /// A foreign key that references a UNIQUE constraint therefore reports the primary key's
        /// name, or null when there is none, whereas SQL Server reports the constraint actually
        /// referenced.
        /// </summary>
        const string PkOf = "(SELECT json_extract(k.value, '$.n') FROM main.sqlite_master r, json_each(_constraints(r.sql)) k WHERE r.name = json_extract(j.value, '$.r') COLLATE NOCASE AND json_extract(k.value, '$.t') = 'PRIMARY KEY')";
        /// <summary>
        /// DEFAULT constraints never appear, because the constraint pattern matches only primary
        /// key, unique, foreign key and check. #temp tables are listed with the database's own
        /// objects. SQL Server lists defaults as type D and keeps temp tables in tempdb.
        /// </summary>
        const string Objects = "SELECT m.name, _objid(m.name), 1, 0, CASE m.type WHEN 'view' THEN 'V' ELSE 'U' END, CASE m.type WHEN 'view' THEN 'VIEW' ELSE 'USER_TABLE' END FROM " + Tables
            + " UNION ALL SELECT name, _objid(name), 1, 0, 'P', 'SQL_STORED_PROCEDURE' FROM main.__procs"
            + " UNION ALL SELECT name, _objid(name), 1, 0, 'U', 'USER_TABLE' FROM temp.sqlite_master WHERE type = 'table' AND name LIKE '#%'"
            + " UNION ALL SELECT json_extract(j.value, '$.n'), _objid(json_extract(j.value, '$.n')), 1, _objid(m.name), json_extract(j.value, '$.o'), json_extract(j.value, '$.t') FROM " + Cons;

        /// <summary>Name, columns ("NAME type") and SELECT of each system view the project's SQL reads.</summary>
        static readonly (string Name, string[] Cols, string Sql)[] views =
        {
            ("INFORMATION_SCHEMA.TABLES", new[] { "TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "TABLE_TYPE varchar(10)" },
                "SELECT _dbname(), 'dbo', m.name, CASE m.type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END FROM " + Tables),
            ("INFORMATION_SCHEMA.COLUMNS", new[] { "TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "COLUMN_NAME nvarchar(128)",
                "ORDINAL_POSITION int", "COLUMN_DEFAULT nvarchar(4000)", "IS_NULLABLE varchar(3)", "DATA_TYPE nvarchar(128)", "CHARACTER_MAXIMUM_LENGTH int",
                "CHARACTER_OCTET_LENGTH int", "NUMERIC_PRECISION tinyint", "NUMERIC_SCALE int", "DATETIME_PRECISION smallint", "COLLATION_NAME nvarchar(128)" },
                "SELECT _dbname(), 'dbo', m.name, p.name, p.cid + 1, CASE WHEN p.dflt_value IS NULL THEN NULL ELSE '(' || p.dflt_value || ')' END, CASE WHEN p.\"notnull\" THEN 'NO' ELSE 'YES' END, "
                + "_typeinfo(p.type, 0), _typeinfo(p.type, 1), _typeinfo(p.type, 2), _typeinfo(p.type, 3), _typeinfo(p.type, 4), _typeinfo(p.type, 5), _typeinfo(p.type, 6) "
                + "FROM main.sqlite_master m JOIN pragma_table_info(m.name, 'main') p WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite%' AND m.name NOT LIKE '\\_\\_%' ESCAPE '\\'"),
            ("INFORMATION_SCHEMA.TABLE_CONSTRAINTS", new[] { "CONSTRAINT_CATALOG nvarchar(128)", "CONSTRAINT_SCHEMA nvarchar(128)", "CONSTRAINT_NAME nvarchar(128)", "TABLE_CATALOG nvarchar(128)",
                "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "CONSTRAINT_TYPE varchar(11)", "IS_DEFERRABLE varchar(2)", "INITIALLY_DEFERRED varchar(2)" },
                "SELECT _dbname(), 'dbo', json_extract(j.value, '$.n'), _dbname(), 'dbo', m.name, json_extract(j.value, '$.t'), 'NO', 'NO' FROM " + Cons),
            ("INFORMATION_SCHEMA.REFERENTIAL_CONSTRAINTS", new[] { "CONSTRAINT_CATALOG nvarchar(128)", "CONSTRAINT_SCHEMA nvarchar(128)", "CONSTRAINT_NAME nvarchar(128)",
                "UNIQUE_CONSTRAINT_CATALOG nvarchar(128)", "UNIQUE_CONSTRAINT_SCHEMA nvarchar(128)", "UNIQUE_CONSTRAINT_NAME nvarchar(128)", "MATCH_OPTION varchar(7)",
                "UPDATE_RULE varchar(11)", "DELETE_RULE varchar(11)" },
                $"SELECT _dbname(), 'dbo', json_extract(j.value, '$.n'), _dbname(), 'dbo', {PkOf}, 'SIMPLE', json_extract(j.value, '$.u'), json_extract(j.value, '$.d') FROM {Cons} AND json_extract(j.value, '$.t') = 'FOREIGN KEY'"),
            ("INFORMATION_SCHEMA.ROUTINES", new[] { "ROUTINE_CATALOG nvarchar(128)", "ROUTINE_SCHEMA nvarchar(128)", "ROUTINE_NAME nvarchar(128)", "ROUTINE_TYPE nvarchar(20)", "ROUTINE_DEFINITION nvarchar(4000)" },
                "SELECT _dbname(), 'dbo', name, 'PROCEDURE', substr(body, 1, 4000) FROM main.__procs"),
            ("INFORMATION_SCHEMA.VIEWS", new[] { "TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "VIEW_DEFINITION nvarchar(4000)" },
                "SELECT _dbname(), 'dbo', m.name, substr(m.sql, 1, 4000) FROM main.sqlite_master m WHERE m.type = 'view'"),
            ("sys.objects", new[] { "name nvarchar(128)", "object_id int", "schema_id int", "parent_object_id int", "type char(2)", "type_desc nvarchar(60)" }, Objects),
        };

        public static readonly Dictionary<string, List<ColInfo>> SysViewCols = views.ToDictionary(v => v.Name,
            v => v.Cols.Select(c => new ColInfo(c.Split(' ')[0], TType.Parse(c.Split(' ')[1]))).ToList(), StringComparer.OrdinalIgnoreCase);

        /// <summary>A stable object_id for a name.</summary>
        public static long ObjectId(string name)
        {
            uint h = 2166136261;
            foreach (char ch in name.ToLowerInvariant()) { h ^= ch; h *= 16777619; }
            // The id is a hash of the lowercased name. Renaming an object changes its id, and
            // re-creating one under the same name gives the old id back, unlike SQL Server, which
            // assigns each new object its own id.
            return (h & 0x3FFFFFFF) | 0x100;
        }

        static readonly Regex consRx = new(@"CONSTRAINT\s+[\[""]([^\]""]+)[\]""]\s+(PRIMARY KEY|UNIQUE|FOREIGN KEY|CHECK|REFERENCES)", RegexOptions.IgnoreCase);

        /// <summary>The named constraints in a CREATE TABLE text, as JSON: n(ame), t(ype), o(bject type), r(eferenced table), d/u (delete/update rule).</summary>
        static string Constraints(string sql)
        {
            var list = new List<Dictionary<string, string>>();
            if (sql != null)
            {
                var ms = consRx.Matches(sql);
                for (int i = 0; i < ms.Count; i++)
                {
                    var m = ms[i];
                    string body = sql.Substring(m.Index, (i + 1 < ms.Count ? ms[i + 1].Index : sql.Length) - m.Index);
                    string t = m.Groups[2].Value.ToUpperInvariant() == "REFERENCES" ? "FOREIGN KEY" : m.Groups[2].Value.ToUpperInvariant();
                    string Rule(string on) { var r = Regex.Match(body, $@"ON {on} (CASCADE|SET NULL|SET DEFAULT)", RegexOptions.IgnoreCase); return r.Success ? r.Groups[1].Value.ToUpperInvariant() : "NO ACTION"; }
                    list.Add(new Dictionary<string, string>
                    {
                        ["n"] = m.Groups[1].Value, ["t"] = t,
                        ["o"] = t switch { "PRIMARY KEY" => "PK", "UNIQUE" => "UQ", "FOREIGN KEY" => "F", _ => "C" },
                        ["r"] = Regex.Match(body, @"REFERENCES\s+[\[""]?([^\]""\s(]+)", RegexOptions.IgnoreCase).Groups[1].Value,
                        ["d"] = Rule("DELETE"), ["u"] = Rule("UPDATE")
                    });
                }
            }
            return JsonSerializer.Serialize(list);
        }

        /// <summary>INFORMATION_SCHEMA.COLUMNS facts of a declared type: 0 DATA_TYPE, 1 char max length, 2 octet length, 3 precision, 4 scale, 5 datetime precision, 6 collation.</summary>
        static object TypeInfo(string decl, long k)
        {
            var t = TType.Parse(decl);
            if (t == null) return k == 0 ? "sql_variant" : null;
            bool chars = t.IsString || t.IsBinary;
            int len = t.Name switch { "text" or "image" => int.MaxValue, "ntext" => 1073741823, _ => t.Length };
            int? prec = t.Name switch { "int" => 10, "bigint" => 19, "smallint" => 5, "tinyint" => 3, "money" => 19, "smallmoney" => 10, "float" => 53, "real" => 24, "decimal" or "numeric" => t.Precision, _ => null };
            int bytes = t.Name switch { "int" or "real" or "smallmoney" or "smalldatetime" => 4, "bigint" or "float" or "money" or "datetime" => 8, "smallint" => 2, "tinyint" or "bit" => 1, "uniqueidentifier" => 16, "date" => 3, _ => 0 };
            return k switch
            {
                0 => t.Name,
                1 => chars ? len : null,
                2 => chars ? (len is -1 or int.MaxValue or 1073741823 ? len : t.IsUnicode ? len * 2 : len) : null,
                3 => prec,
                4 => prec == null ? null : t.Name is "decimal" or "numeric" ? t.Scale : t.Name is "int" or "bigint" or "smallint" or "tinyint" or "money" or "smallmoney" ? (t.Name.EndsWith("money") ? 4 : 0) : null,
                5 => t.IsDate ? (t.Name == "date" ? 0 : 3) : null,
                6 => t.IsString && t.Name is not "xml" ? "SQL_Latin1_General_CP1_CI_AS" : null,
                _ => chars ? (t.Length == -1 ? -1 : t.IsUnicode ? len * 2 : len) : bytes
            };
        }

        static object CarryTsqlError(Func<object> fn)
        {
            try { return fn(); }
            catch (TsqlError e) { throw new InvalidOperationException($"\u0001{e.Number}\u0001{e.Message}\u0001"); }
        }
        static bool Null(params object[] v) => v.Any(x => x == null || x is DBNull);
        static DateTime ToDateTime(object v) => Conv.ParseDate((string)Conv.To(TType.DateTime, v));
        static long ToLong(object v) => (long)Conv.To(TType.BigInt, v);
        static string ToText(object v) => (string)Conv.To(new TType("nvarchar", -1), v);

        /// <summary>
        /// Only these date parts are known; microsecond, nanosecond, iso_week and tzoffset, which
        /// SQL Server accepts, raise error 155 here.
        /// </summary>
        static string Part(string p) => p.ToLowerInvariant() switch
        {
            "yy" or "yyyy" or "year" => "year", "qq" or "q" or "quarter" => "quarter", "mm" or "m" or "month" => "month",
            "dy" or "y" or "dayofyear" => "dayofyear", "dd" or "d" or "day" => "day", "wk" or "ww" or "week" => "week",
            "dw" or "w" or "weekday" => "weekday", "hh" or "hour" => "hour", "mi" or "n" or "minute" => "minute",
            "ss" or "s" or "second" => "second", "ms" or "millisecond" => "millisecond",
            _ => throw new TsqlError(155, $"'{p}' is not a recognized datepart option.", 15)
        };

        static DateTime DateAdd(string p, long n, DateTime d) => Part(p) switch
        {
            "year" => d.AddYears((int)n), "quarter" => d.AddMonths((int)n * 3), "month" => d.AddMonths((int)n),
            "dayofyear" or "day" or "weekday" => d.AddDays(n), "week" => d.AddDays(7 * n), "hour" => d.AddHours(n),
            "minute" => d.AddMinutes(n), "second" => d.AddSeconds(n), _ => d.AddMilliseconds(n)
        };

        /// <summary>
        /// A string operand is parsed as a double, so '1.5' + 1 gives 2.5 here, where SQL Server
        /// converts the string to int and raises error 245.
        /// </summary>
        static object Num(object v) => v is string s ? (double.TryParse(s.Trim(), System.Globalization.NumberStyles.Float, Conv.Inv, out var d) ? d : throw new TsqlError(245, $"Conversion failed when converting the varchar value '{s}' to data type int.")) : v;

        public static void Register(SqliteConnection c, Session s)
        {
            // Ordering is by code point after upper-casing, not SQL Server's dictionary order, so
            // '_' sorts after the letters here. Trailing spaces are ignored, as in SQL Server.
            c.CreateCollation("TSQL", (a, b) => string.Compare(a.TrimEnd(' '), b.TrimEnd(' '), StringComparison.OrdinalIgnoreCase));
            c.CreateFunction("getdate", () => Conv.Now());
            c.CreateFunction("_dbname", () => s.Db);
            c.CreateFunction("_objid", (object n) => Null(n) ? null : (object)ObjectId((string)n));
            c.CreateFunction("_typeinfo", (string t, long k) => TypeInfo(t, k));
            c.CreateFunction("_constraints", (string sql) => Constraints(sql));
            c.CreateFunction("_conv", (string t, object v) => CarryTsqlError(() => Conv.To(TType.Parse(t), v)));
            c.CreateFunction("_cast", (string t, object v, object style, string src) => CarryTsqlError(() => Conv.To(TType.Parse(t), v, TType.Parse(src), Null(style) ? -1 : (int)ToLong(style), true)));
            c.CreateFunction("_dateadd", (string p, object n, object d) => CarryTsqlError(() => Null(n, d) ? null : Conv.StoredDate(DateAdd(p, ToLong(n), ToDateTime(d)))));
            c.CreateFunction("_plus", (object a, object b) => CarryTsqlError(() =>
            {
                if (Null(a, b)) return null;
                if (a is string x && b is string y) return x + y;
                a = Num(a); b = Num(b);
                return a is long la && b is long lb ? (object)(la + lb) : Convert.ToDouble(a, Conv.Inv) + Convert.ToDouble(b, Conv.Inv);
            }));
            c.CreateFunction("_div", (object a, object b) => CarryTsqlError(() =>
            {
                if (Null(a, b)) return null;
                a = Num(a); b = Num(b);
                if (Convert.ToDouble(b, Conv.Inv) == 0) throw new TsqlError(8134, "Divide by zero error encountered.");
                return a is long la && b is long lb ? (object)(la / lb) : Convert.ToDouble(a, Conv.Inv) / Convert.ToDouble(b, Conv.Inv);
            }));
            // Only the two-argument form is registered, so no start position is taken; an empty
            // search string gives 1 here, where SQL Server gives 0.
            c.CreateFunction("_charindex", (object f, object v) => Null(f, v) ? null : (object)(long)(ToText(v).IndexOf(ToText(f), StringComparison.OrdinalIgnoreCase) + 1));
            foreach (var (name, cols, sql) in views)
                using (var cmd = c.CreateCommand())
                {
                    cmd.CommandText = $"CREATE TEMP VIEW IF NOT EXISTS [{name}] ({string.Join(", ", cols.Select(x => x.Split(' ')[0]))}) AS {sql}";
                    cmd.ExecuteNonQuery();
                }
        }
    }
}
