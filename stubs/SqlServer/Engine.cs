// Part of the SQL Server stand-in (see Program.cs): one client session, which runs T-SQL batches,
// stored procedures and RPC calls, variables, control flow and transactions.
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn
{
    /// <summary>
    /// Imitates a SQL Server client session on top of SQLite, with one SQLite file per database.
    /// T-SQL is parsed with ScriptDom and run one statement at a time on a Frame that holds the
    /// variables of a batch or procedure call. Expressions and queries are passed to a Translator,
    /// which writes SQLite SQL, and results and errors go out through a TdsWriter. Procedures are
    /// kept as source text in each file's __procs table and parsed again, through a shared cache,
    /// when called. A transaction holds the whole file rather than only what it touches, so
    /// requests from other sessions made outside a transaction run inside it.
    /// </summary>
    sealed class Var { public TType Type; public object Value; }
    sealed class ColMeta { public string Name; public TType Type; public bool NotNull, Identity; public string Default; }
    enum Flow { Next, Return }

    /// <summary>One scope of execution: a batch, a procedure call, sp_executesql or EXEC('...').</summary>
    sealed class Frame
    {
        public readonly Session Session; public readonly bool Top; public readonly int Depth;
        public readonly Dictionary<string, Var> Vars = new(StringComparer.OrdinalIgnoreCase);
        public object ScopeIdentity; public string ProcName, Text; public int? Return;
        public Frame(Session s, bool top, int depth) { Session = s; Top = top; Depth = depth; }
        public Var Get(string name) => Vars.TryGetValue(name, out var v) ? v : null;
    }

    /// <summary>A client connection: its database (one SQLite file), transaction, settings and the T-SQL it runs.</summary>
    sealed partial class Session : IDisposable
    {
        readonly string dir; public readonly int Spid;
        public TdsWriter Out;
        public string Db, LoginDb; public SqliteConnection Conn;
        public int TranCount; long tranId;
        public long RowCount; public object Identity;
        public bool NoCount, Mdy;
        readonly Dictionary<string, List<ColMeta>> colCache = new(StringComparer.OrdinalIgnoreCase);
        long schemaVersion = -1;
        static readonly ConcurrentDictionary<string, TSqlFragment> parsed = new();
        /// <summary>The session that holds a transaction open on each database file.</summary>
        static readonly ConcurrentDictionary<string, Session> holders = new(StringComparer.OrdinalIgnoreCase);

        public Session(string dir, int spid, TdsWriter w) { this.dir = dir; Spid = spid; Out = w; }

        public static string FileOf(string dir, string db) => Path.Combine(dir, db.ToLowerInvariant() + ".sqlite");
        public bool DatabaseExists(string db) => Exists(db);
        /// <summary>
        /// master counts as existing even without a file, so logging in to it opens an empty SQLite
        /// file of that name rather than SQL Server's system database.
        /// </summary>
        bool Exists(string db) => File.Exists(FileOf(dir, db)) || db.Equals("master", StringComparison.OrdinalIgnoreCase);

        public void Login(string db)
        {
            if (!Exists(db)) throw new TsqlError(4060, $"Cannot open database \"{db}\" requested by the login. The login failed.", 11);
            Open(db); LoginDb = db;
            Out.EnvChange(1, db, "master");
            Out.Message(false, 5701, 0, $"Changed database context to '{db}'.", "", 1);
        }

        void Open(string db)
        {
            Hold(false); Conn?.Dispose();
            Conn = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = FileOf(dir, db), ForeignKeys = true, Pooling = false, DefaultTimeout = 30 }.ToString());
            Conn.Open();
            Catalog.Register(Conn, this);
            Raw("PRAGMA journal_mode=WAL");
            Raw("CREATE TABLE IF NOT EXISTS __procs (name TEXT PRIMARY KEY COLLATE NOCASE, body TEXT NOT NULL)");
            Db = db; colCache.Clear(); schemaVersion = -1; TranCount = 0;
        }

        /// <summary>sp_reset_connection: a pooled connection is handed to a new user.</summary>
        public void Reset()
        {
            if (TranCount > 0) Raw("ROLLBACK");
            Open(LoginDb); NoCount = false; Mdy = false;
        }

        public void Dispose() { try { if (TranCount > 0) Raw("ROLLBACK"); } catch (SqliteException) { } Hold(false); Conn?.Dispose(); }

        void Hold(bool on)
        {
            if (Db == null) return;
            if (on) holders[FileOf(dir, Db)] = this; else holders.TryRemove(new KeyValuePair<string, Session>(FileOf(dir, Db), this));
        }

        /// <summary>
        /// Runs a request. SQLite lets one connection write at a time, while SQL Server locks only what a transaction
        /// touches, so there another connection may still write other tables. A request made outside a transaction while
        /// another session holds one open on the same database therefore runs on that session's connection, inside its
        /// transaction.
        /// </summary>
        void Run(Action act)
        {
            var own = Conn;
            // A request made outside a transaction while another session holds one on the same
            // file runs on that session's connection, so its writes commit or roll back with that
            // other transaction; in SQL Server they would commit on their own.
            var conn = TranCount == 0 && holders.TryGetValue(FileOf(dir, Db), out var h) && h != this ? h.Conn : own;
            lock (conn)
            {
                Conn = conn;
                try { act(); }
                finally { Conn = own; }
            }
        }

        // ---------- requests ----------
        void BeginRequest()
        {
            Conv.Mdy = Mdy;
            long v = (long)Scalar("PRAGMA schema_version", null);
            if (v != schemaVersion) { colCache.Clear(); schemaVersion = v; }
        }

        public void ExecBatch(string sql)
        {
            var f = new Frame(this, true, 0);
            Run(() =>
            {
                try { BeginRequest(); RunScript(sql, f); }
                catch (Exception e) { Fail(e, 0xFD); }
            });
        }

        public void ExecRpc(string name, List<ProcArg> args) => Run(() =>
        {
            try
            {
                BeginRequest();
                var (status, outs) = CallProc(name, args, null);
                Out.ReturnStatus(status);
                foreach (var (i, t, v) in outs) Out.ReturnValue(i, args[i].Name, t, v);
                Out.Done(0xFE, 0, 0xE0, 0);
            }
            catch (Exception e) { Fail(e, 0xFE); }
        });

        /// <summary>Runs a script of GO-separated batches outside any client (the --create folders).</summary>
        public void RunFile(string sql) { BeginRequest(); RunScript(sql, new Frame(this, true, 0)); }

        void Fail(Exception e, byte token)
        {
            var te = Map(e);
            Out.Message(true, te.Number, te.Class, te.Message, "", 1);
            Out.Done(token, 0x02, 0, 0);
        }

        /// <summary>
        /// Constraint errors are rebuilt from SQLite's message text, unlike SQL Server: a duplicate
        /// key (2627) names the table but not the constraint or the key value, a foreign key
        /// conflict (547) names no constraint, a locked file becomes 1222, and anything unmatched
        /// is 50000 with SQLite's own text.
        /// </summary>
        public static TsqlError Map(Exception e)
        {
            if (e is TsqlError t) return t;
            if (e is not SqliteException se) return new TsqlError(50000, e.Message);
            string m = se.Message;
            int a = m.IndexOf('\''), b = m.LastIndexOf("'.", StringComparison.Ordinal);
            if (a >= 0 && b > a) m = m[(a + 1)..b];
            int k = m.IndexOf('\u0001');
            if (k >= 0) { var p = m[(k + 1)..].Split('\u0001'); return new TsqlError(int.Parse(p[0]), p[1]); }
            string After(string prefix) => m[(m.IndexOf(prefix, StringComparison.Ordinal) + prefix.Length)..].Trim();
            if (m.Contains("no such table:")) return new TsqlError(208, $"Invalid object name '{After("no such table:").Replace("main.", "")}'.");
            if (m.Contains("no such column:")) return new TsqlError(207, $"Invalid column name '{After("no such column:").Split('.')[^1]}'.");
            if (m.Contains("UNIQUE constraint failed:"))
                return new TsqlError(2627, $"Violation of PRIMARY KEY or UNIQUE KEY constraint. Cannot insert duplicate key in object 'dbo.{After("UNIQUE constraint failed:").Split('.')[0]}'.", 14);
            if (m.Contains("NOT NULL constraint failed:"))
            {
                var tc = After("NOT NULL constraint failed:").Split('.');
                return new TsqlError(515, $"Cannot insert the value NULL into column '{tc[^1]}', table 'dbo.{tc[0]}'; column does not allow nulls. INSERT fails.");
            }
            if (m.Contains("FOREIGN KEY constraint failed")) return new TsqlError(547, "The statement conflicted with a FOREIGN KEY constraint.");
            if (m.Contains("CHECK constraint failed:")) return new TsqlError(547, $"The statement conflicted with the CHECK constraint \"{After("CHECK constraint failed:")}\".");
            if (m.Contains("foreign key mismatch")) return new TsqlError(1776, "There are no primary or candidate keys in the referenced table that match the referencing column list in the foreign key.");
            if (m.Contains("already exists")) return new TsqlError(2714, $"There is already an object named {m.Split(' ')[^3]} in the database.");
            if (m.Contains("database is locked")) return new TsqlError(1222, "Lock request time out period exceeded.");
            return new TsqlError(50000, m);
        }

        // ---------- SQLite helpers ----------
        public SqliteCommand Cmd(string sql, Dictionary<string, object> args)
        {
            var c = Conn.CreateCommand(); c.CommandText = sql;
            if (args != null) foreach (var kv in args) c.Parameters.AddWithValue(kv.Key, Conv.Norm(kv.Value) ?? DBNull.Value);
            return c;
        }
        public void Raw(string sql) { using var c = Cmd(sql, null); c.ExecuteNonQuery(); }
        public int NonQuery(string sql, Dictionary<string, object> args) { using var c = Cmd(sql, args); return c.ExecuteNonQuery(); }
        public object Scalar(string sql, Dictionary<string, object> args) { using var c = Cmd(sql, args); var v = c.ExecuteScalar(); return v is DBNull ? null : v; }
        static Dictionary<string, object> Args(params object[] kv) { var d = new Dictionary<string, object>(); for (int i = 0; i < kv.Length; i += 2) d[(string)kv[i]] = kv[i + 1]; return d; }

        public List<object[]> Rows(string sql, Dictionary<string, object> args, out string[] names, out string[] decls)
        {
            using var c = Cmd(sql, args); using var rd = c.ExecuteReader();
            int n = rd.FieldCount; names = new string[n]; decls = new string[n];
            for (int i = 0; i < n; i++) { names[i] = rd.GetName(i); try { decls[i] = rd.GetDataTypeName(i); } catch (Exception) { } }
            var rows = new List<object[]>();
            while (rd.Read()) { var r = new object[n]; for (int i = 0; i < n; i++) r[i] = rd.IsDBNull(i) ? null : rd.GetValue(i); rows.Add(r); }
            return rows;
        }


        /// <summary>The columns of a table as T-SQL declared them; null when there is no such table.</summary>
        public List<ColMeta> Columns(string table)
        {
            if (colCache.TryGetValue(table, out var c)) return c;
            string schema = table.StartsWith('#') ? "temp" : "main";
            var sql = (string)Scalar($"SELECT sql FROM {schema}.sqlite_master WHERE type IN ('table','view') AND name = @n COLLATE NOCASE", Args("@n", table));
            if (sql == null) return null;
            c = Rows($"PRAGMA {schema}.table_info([{table}])", null, out _, out _).Select(r => new ColMeta
            {
                Name = (string)r[1], Type = TType.Parse((string)r[2]), NotNull = (long)r[3] != 0, Default = r[4] as string,
                Identity = (long)r[5] == 1 && "INTEGER".Equals(r[2] as string, StringComparison.OrdinalIgnoreCase) && sql.Contains("AUTOINCREMENT")
            }).ToList();
            return colCache[table] = c;
        }
        public void SchemaChanged() => colCache.Clear();

        public object Global(string name) => name.Equals("@@IDENTITY", StringComparison.OrdinalIgnoreCase) ? Identity
            : throw new TsqlError(40000, $"The stand-in does not support {name}.");

        // ---------- scripts and statements ----------
        static TSqlScript Parse(string sql)
        {
            var script = (TSqlScript)new TSql160Parser(true).Parse(new StringReader(sql), out var errors);
            // Every syntax error is reported as number 102 with ScriptDom's first message, whereas
            // SQL Server uses several error numbers for syntax errors, such as 156.
            if (errors.Count > 0) throw new TsqlError(102, $"{errors[0].Message} (line {errors[0].Line})", 15);
            return script;
        }

        void RunScript(string sql, Frame f)
        {
            var script = Parse(sql);
            for (int b = 0; b < script.Batches.Count; b++)
            {
                var batch = script.Batches[b];
                f.Text = sql; if (b > 0) f.Vars.Clear();
                foreach (var st in batch.Statements) if (Exec(st, f) == Flow.Return) break;
            }
        }

        Flow ExecList(StatementList list, Frame f)
        {
            foreach (var st in list.Statements) { var r = Exec(st, f); if (r != Flow.Next) return r; }
            return Flow.Next;
        }

        object Eval(ScalarExpression e, Frame f) { var tr = new Translator(f); string sql = "SELECT " + tr.Expr(e); return Scalar(sql, tr.Args); }
        bool Truth(BooleanExpression b, Frame f) { var tr = new Translator(f); string sql = $"SELECT CASE WHEN {tr.Pred(b)} THEN 1 ELSE 0 END"; return (long)Scalar(sql, tr.Args) == 1; }

        void Done(Frame f, ushort curcmd, long count) => Out.Done(f.Top ? (byte)0xFD : (byte)0xFF, (ushort)(NoCount ? 0x01 : 0x11), curcmd, count);

        Flow Exec(TSqlStatement st, Frame f)
        {
            switch (st)
            {
                case BeginEndBlockStatement b: return ExecList(b.StatementList, f);
                case IfStatement i: return Truth(i.Predicate, f) ? Exec(i.ThenStatement, f) : i.ElseStatement != null ? Exec(i.ElseStatement, f) : Flow.Next;
                case WhileStatement w:
                    while (Truth(w.Predicate, f)) if (Exec(w.Statement, f) == Flow.Return) return Flow.Return;
                    return Flow.Next;
                case ReturnStatement r: f.Return = r.Expression == null ? 0 : (int)(long)(Conv.To(TType.Int, Eval(r.Expression, f)) ?? 0L); return Flow.Return;
                case DeclareVariableStatement d:
                    foreach (var el in d.Declarations)
                    {
                        var t = TType.From(el.DataType);
                        f.Vars[el.VariableName.Value] = new Var { Type = t, Value = el.Value == null ? null : Conv.To(t, Eval(el.Value, f), new Translator(f).TypeOf(el.Value)) };
                    }
                    return Flow.Next;
                case SetVariableStatement sv:
                    {
                        var v = f.Get(sv.Variable.Name) ?? throw new TsqlError(137, $"Must declare the scalar variable \"{sv.Variable.Name}\".", 15);
                        ScalarExpression e = sv.AssignmentKind switch
                        {
                            AssignmentKind.Equals => sv.Expression,
                            _ => new BinaryExpression
                            {
                                FirstExpression = sv.Variable, SecondExpression = sv.Expression,
                                BinaryExpressionType = sv.AssignmentKind switch
                                {
                                    AssignmentKind.AddEquals => BinaryExpressionType.Add, AssignmentKind.SubtractEquals => BinaryExpressionType.Subtract,
                                    AssignmentKind.MultiplyEquals => BinaryExpressionType.Multiply, AssignmentKind.DivideEquals => BinaryExpressionType.Divide,
                                    _ => BinaryExpressionType.Modulo
                                }
                            }
                        };
                        v.Value = Conv.To(v.Type, Eval(e, f), new Translator(f).TypeOf(e));
                        return Flow.Next;
                    }
                case SelectStatement s: Select(s, f); return Flow.Next;
                case InsertStatement i: Insert(i.InsertSpecification, f); return Flow.Next;
                case UpdateStatement u: Update(u.UpdateSpecification, f); return Flow.Next;
                case DeleteStatement d: Delete(d.DeleteSpecification, f); return Flow.Next;
                case ExecuteStatement e: ExecStmt(e.ExecuteSpecification, f); return Flow.Next;
                case PredicateSetStatement p:
                    // Of the options in a SET statement of this kind, only NOCOUNT takes effect.
                    // Others, such as ANSI_NULLS or XACT_ABORT, are accepted and ignored, unlike
                    // SQL Server.
                    if (p.Options.HasFlag(SetOptions.NoCount)) NoCount = p.IsOn;
                    return Flow.Next;
                case SetCommandStatement g:
                    // Only whether the format starts with m is kept, so ymd, dmy and ydm all set
                    // the same false flag, while SQL Server tells them apart.
                    foreach (var c in g.Commands.OfType<GeneralSetCommand>().Where(c => c.CommandType == GeneralSetCommandType.DateFormat))
                        Conv.Mdy = Mdy = (Eval(c.Parameter, f) as string ?? (c.Parameter as ColumnReferenceExpression)?.MultiPartIdentifier.Identifiers[0].Value ?? "").StartsWith("m", StringComparison.OrdinalIgnoreCase);
                    return Flow.Next;
                // SET IDENTITY_INSERT, SET TRANSACTION ISOLATION LEVEL and the other on/off SET
                // statements are accepted and do nothing. Nothing here checks IDENTITY_INSERT
                // before an explicit value is written to an identity column, which SQL Server
                // rejects unless it is ON.
                case SetIdentityInsertStatement or SetTransactionIsolationLevelStatement or SetOnOffStatement: return Flow.Next;
                case CreateProcedureStatement or AlterProcedureStatement or CreateOrAlterProcedureStatement: SaveProc((ProcedureStatementBody)st, f); return Flow.Next;
            }
            Ddl(st, f);
            return Flow.Next;
        }

        // ---------- SELECT / INSERT / UPDATE / DELETE ----------
        void Select(SelectStatement s, Frame f)
        {
            var tr = new Translator(f);
            string sql = tr.Query(s.QueryExpression, out var cols);
            if (s.Into != null) throw new TsqlError(40000, "The stand-in does not support SELECT ... INTO.");
            var rows = Rows(sql, tr.Args, out var names, out var decls);
            if (cols != null && cols.Any(c => c.Var != null))
            {
                if (rows.Count > 0)
                    for (int i = 0; i < cols.Count; i++) { var v = f.Get(cols[i].Var); v.Value = Conv.To(v.Type, rows[^1][i], cols[i].Type); }
                RowCount = rows.Count; return;
            }
            SendRows(f, cols, rows, names, decls);
        }

        void SendRows(Frame f, List<ColInfo> cols, List<object[]> rows, string[] names, string[] decls)
        {
            int n = names.Length; var types = new TType[n]; var outNames = new string[n];
            for (int i = 0; i < n; i++)
            {
                var t = cols?[i].Type ?? decls[i] switch { "REAL" => TType.Float, "TEXT" => TType.NVarChar, "BLOB" => TType.VarBinary, var d => TType.Parse(d) };
                types[i] = TdsWriter.Fit(t, rows.Select(r => r[i]));
                outNames[i] = cols?[i].Name ?? (names[i].StartsWith("__c") ? "" : names[i]);
            }
            Out.ColMetadata(outNames, types);
            foreach (var r in rows) Out.Row(r, types);
            RowCount = rows.Count;
            Done(f, 0xC1, rows.Count);
        }

        static string TableName(TableReference t) => t is NamedTableReference n ? n.SchemaObject.BaseIdentifier.Value
            : throw new TsqlError(40000, "The stand-in supports only named tables as the target of INSERT, UPDATE and DELETE.");

        List<ColMeta> Meta(string table) => Columns(table) ?? throw new TsqlError(208, $"Invalid object name '{table}'.");
        static ColMeta ColOf(List<ColMeta> meta, string col) => meta.FirstOrDefault(c => c.Name.Equals(col, StringComparison.OrdinalIgnoreCase))
            ?? throw new TsqlError(207, $"Invalid column name '{col}'.");

        void Insert(InsertSpecification ins, Frame f)
        {
            string table = TableName(ins.Target);
            var meta = Meta(table);
            var cols = ins.Columns.Count > 0 ? ins.Columns.Select(c => ColOf(meta, c.MultiPartIdentifier.Identifiers[^1].Value)).ToList() : meta.Where(c => !c.Identity).ToList();
            var tr = new Translator(f);
            var stmts = new List<string>();
            switch (ins.InsertSource)
            {
                case ValuesInsertSource v when v.IsDefaultValues: stmts.Add($"INSERT INTO [{table}] DEFAULT VALUES"); break;
                case ValuesInsertSource v:
                    {
                        var rows = new List<(List<ColMeta>, List<string>)>();
                        foreach (var row in v.RowValues)
                        {
                            if (row.ColumnValues.Count != cols.Count)
                                throw new TsqlError(110, "There are fewer columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.", 15);
                            var rc = new List<ColMeta>(); var rv = new List<string>();
                            for (int i = 0; i < cols.Count; i++)
                                if (row.ColumnValues[i] is not DefaultLiteral) { rc.Add(cols[i]); rv.Add($"_conv('{cols[i].Type?.Decl}', {tr.Expr(row.ColumnValues[i])})"); }
                            rows.Add((rc, rv));
                        }
                        if (rows.All(r => r.Item1.Count == cols.Count))
                            stmts.Add($"INSERT INTO [{table}] ({string.Join(", ", cols.Select(c => $"[{c.Name}]"))}) VALUES " + string.Join(", ", rows.Select(r => "(" + string.Join(", ", r.Item2) + ")")));
                        else
                            stmts.AddRange(rows.Select(r => r.Item1.Count == 0 ? $"INSERT INTO [{table}] DEFAULT VALUES"
                                : $"INSERT INTO [{table}] ({string.Join(", ", r.Item1.Select(c => $"[{c.Name}]"))}) VALUES ({string.Join(", ", r.Item2)})"));
                        break;
                    }
                case SelectInsertSource s:
                    stmts.Add($"INSERT INTO [{table}] ({string.Join(", ", cols.Select(c => $"[{c.Name}]"))}) {tr.Query(s.Select, out _)}"); break;
                default: throw new TsqlError(40000, "The stand-in does not support INSERT ... EXEC.");
            }
            long n = 0;
            foreach (var sql in stmts) n += NonQuery(sql, tr.Args);
            long last = (long)Scalar("SELECT last_insert_rowid()", null);
            if (n > 0 && meta.Any(c => c.Identity)) f.ScopeIdentity = Identity = last;
            RowCount = n;
            if (ins.OutputClause != null) throw new TsqlError(40000, "The stand-in does not support OUTPUT.");
            Done(f, 0xC3, n);
        }

        /// <summary>UPDATE and DELETE with a FROM clause: find the target rows first, then change them by rowid.</summary>
        (string rowid, string real, string from, string where) Target(UpdateDeleteSpecificationBase u, Translator tr, string table)
        {
            string from = string.Join(", ", u.FromClause.TableReferences.Select(tr.TableRef));
            var src = tr.Scope.FirstOrDefault(s => s.Alias.Equals(table, StringComparison.OrdinalIgnoreCase));
            if (src == null)
            {
                var meta = Meta(table);
                tr.Scope.Add(src = new Source { Alias = table, Table = table, Cols = meta.Select(c => new ColInfo(c.Name, c.Type)).ToList() });
                from = $"[{table}], " + from;
            }
            string where = u.WhereClause != null ? " WHERE " + tr.Pred(u.WhereClause.SearchCondition) : "";
            return ($"[{src.Alias}].rowid", src.Table, from, where);
        }

        void Update(UpdateSpecification u, Frame f)
        {
            string table = TableName(u.Target);
            var tr = new Translator(f);
            var sets = u.SetClauses.Select(s => s as AssignmentSetClause ?? throw new TsqlError(40000, "The stand-in does not support this SET clause.")).ToList();
            if (sets.Any(s => s.Column == null)) throw new TsqlError(40000, "The stand-in does not support SET @variable in UPDATE.");
            string Value(AssignmentSetClause s, List<ColMeta> meta)
            {
                var c = ColOf(meta, s.Column.MultiPartIdentifier.Identifiers[^1].Value);
                string v = tr.Expr(s.NewValue);
                if (s.AssignmentKind != AssignmentKind.Equals)
                    v = s.AssignmentKind == AssignmentKind.AddEquals ? $"_plus([{c.Name}], {v})" : $"([{c.Name}] {s.AssignmentKind switch { AssignmentKind.SubtractEquals => "-", AssignmentKind.MultiplyEquals => "*", AssignmentKind.DivideEquals => "/", _ => "%" }} {v})";
                return $"_conv('{c.Type?.Decl}', {v})";
            }
            long n;
            if (u.FromClause == null)
            {
                var meta = Meta(table);
                tr.PushScope(new Source { Alias = table, Table = table, Cols = meta.Select(c => new ColInfo(c.Name, c.Type)).ToList() });
                string set = string.Join(", ", sets.Select(s => $"[{ColOf(meta, s.Column.MultiPartIdentifier.Identifiers[^1].Value).Name}] = {Value(s, meta)}"));
                string where = u.WhereClause != null ? " WHERE " + tr.Pred(u.WhereClause.SearchCondition) : "";
                if (u.TopRowFilter != null) where = $" WHERE rowid IN (SELECT rowid FROM [{table}]{where} LIMIT {tr.Expr(u.TopRowFilter.Expression)})";
                n = NonQuery($"UPDATE [{table}] SET {set}{where}", tr.Args);
            }
            else
            {
                tr.PushScope();
                var (rowid, real, from, where) = Target(u, tr, table);
                var meta = Meta(real);
                var colNames = sets.Select(s => ColOf(meta, s.Column.MultiPartIdentifier.Identifiers[^1].Value).Name).ToList();
                string sql = $"SELECT {rowid}, {string.Join(", ", sets.Select(s => Value(s, meta)))} FROM {from}{where}"
                    + (u.TopRowFilter != null ? " LIMIT " + tr.Expr(u.TopRowFilter.Expression) : "");
                var seen = new HashSet<long>();
                string upd = $"UPDATE [{real}] SET {string.Join(", ", colNames.Select((c, i) => $"[{c}] = @p{i}"))} WHERE rowid = @rid";
                foreach (var r in Rows(sql, tr.Args, out _, out _))
                {
                    if (!seen.Add((long)r[0])) continue;
                    var args = new Dictionary<string, object> { ["@rid"] = r[0] };
                    for (int i = 0; i < colNames.Count; i++) args["@p" + i] = r[i + 1];
                    NonQuery(upd, args);
                }
                n = seen.Count;
            }
            RowCount = n; Done(f, 0xC5, n);
        }

        void Delete(DeleteSpecification d, Frame f)
        {
            string table = TableName(d.Target);
            var tr = new Translator(f);
            string sql;
            if (d.FromClause == null)
            {
                var meta = Meta(table);
                tr.PushScope(new Source { Alias = table, Table = table, Cols = meta.Select(c => new ColInfo(c.Name, c.Type)).ToList() });
                string where = d.WhereClause != null ? " WHERE " + tr.Pred(d.WhereClause.SearchCondition) : "";
                if (d.TopRowFilter != null) where = $" WHERE rowid IN (SELECT rowid FROM [{table}]{where} LIMIT {tr.Expr(d.TopRowFilter.Expression)})";
                sql = $"DELETE FROM [{table}]{where}";
            }
            else
            {
                tr.PushScope();
                var (rowid, real, from, where) = Target(d, tr, table);
                sql = $"DELETE FROM [{real}] WHERE rowid IN (SELECT {rowid} FROM {from}{where}{(d.TopRowFilter != null ? " LIMIT " + tr.Expr(d.TopRowFilter.Expression) : "")})";
            }
            long n = NonQuery(sql, tr.Args);
            RowCount = n; Done(f, 0xC4, n);
        }

        // ---------- procedures ----------
        static T ParseOne<T>(string sql) where T : TSqlFragment
            => (T)parsed.GetOrAdd(sql, s => Parse(s).Batches.SelectMany(b => b.Statements).OfType<T>().FirstOrDefault()
                ?? throw new TsqlError(40000, "Not a procedure definition."));

        void SaveProc(ProcedureStatementBody p, Frame f)
        {
            string name = p.ProcedureReference.Name.BaseIdentifier.Value;
            bool exists = Scalar("SELECT 1 FROM __procs WHERE name = @n", Args("@n", name)) != null;
            if (p is CreateProcedureStatement && exists) throw new TsqlError(2714, $"There is already an object named '{name}' in the database.");
            if (p is AlterProcedureStatement && !exists) throw new TsqlError(208, $"Invalid object name '{name}'.");
            NonQuery("INSERT OR REPLACE INTO __procs (name, body) VALUES (@n, @b)", Args("@n", name, "@b", f.Text.Substring(p.StartOffset, p.FragmentLength)));
        }

        /// <summary>Runs a procedure; returns its status and, for each argument passed as OUTPUT, its index, type and value.</summary>
        public (int, List<(int, TType, object)>) CallProc(string name, List<ProcArg> args, Frame caller)
        {
            int depth = (caller?.Depth ?? 0) + 1;
            if (depth > 32) throw new TsqlError(217, "Maximum stored procedure, function, trigger, or view nesting level exceeded (limit 32).");
            name = name.Split('.')[^1].Trim('[', ']');
            var f = new Frame(this, false, depth) { ProcName = name };
            IList<ProcedureParameter> ps; StatementList body = null; string text = null;
            switch (name.ToLowerInvariant())
            {
                case "sp_executesql":
                    {
                        if (args.Count == 0) throw new TsqlError(201, "Procedure or function 'sp_executesql' expects parameter '@statement', which was not supplied.");
                        // SQL Server requires the statement to be nvarchar and raises error 214
                        // otherwise. Here any value is converted to text, and a null statement
                        // runs as an empty script.
                        text = Conv.To(TType.NVarChar, args[0].Value) as string ?? "";
                        string decl = args.Count > 1 ? args[1].Value as string : null;
                        ps = string.IsNullOrWhiteSpace(decl) ? new List<ProcedureParameter>() : ParseOne<CreateProcedureStatement>($"CREATE PROCEDURE __p {decl} AS RETURN").Parameters;
                        args = args.Skip(Math.Min(2, args.Count)).ToList();
                        break;
                    }
                case "sp_rename": Rename(args.Select(a => Conv.To(TType.NVarChar, a.Value) as string).ToList()); return (0, new());
                default:
                    {
                        var src = (string)Scalar("SELECT body FROM __procs WHERE name = @n", Args("@n", name)) ?? throw new TsqlError(2812, $"Could not find stored procedure '{name}'.");
                        var p = ParseOne<ProcedureStatementBody>(src);
                        ps = p.Parameters; body = p.StatementList;
                        break;
                    }
            }
            var map = Bind(ps, args, f, name);
            int skip = name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) ? 2 : 0;
            bool noCount = NoCount;   // SET options made inside a procedure end with it
            try { if (body != null) ExecList(body, f); else RunScript(text, f); }
            finally { NoCount = noCount; }
            var outs = new List<(int, TType, object)>();
            for (int i = 0; i < args.Count; i++)
                if (args[i].IsOutput && map.TryGetValue(i, out var pn)) { var v = f.Get(pn); outs.Add((i + skip, v.Type, v.Value)); }
            return (f.Return ?? 0, outs);
        }

        Dictionary<int, string> Bind(IList<ProcedureParameter> ps, List<ProcArg> args, Frame f, string proc)
        {
            var map = new Dictionary<int, string>();
            for (int i = 0; i < ps.Count; i++)
            {
                var p = ps[i]; string pn = p.VariableName.Value; var t = TType.From(p.DataType);
                int ai = args.FindIndex(a => pn.Equals(a.Name?.TrimEnd(), StringComparison.OrdinalIgnoreCase));   // trailing spaces do not count, as in the TSQL collation
                if (ai < 0 && i < args.Count && string.IsNullOrEmpty(args[i].Name)) ai = i;
                object v;
                if (ai >= 0) map[ai] = pn;
                if (ai >= 0 && !args[ai].IsDefault) v = Conv.To(t, args[ai].Value, args[ai].Type);
                else if (p.Value != null) v = Conv.To(t, Eval(p.Value, f));
                else if (ai >= 0 && args[ai].IsOutput) v = null;
                else throw new TsqlError(201, $"Procedure or function '{proc}' expects parameter '{pn}', which was not supplied.", 16);
                f.Vars[pn] = new Var { Type = t, Value = v };
            }
            for (int j = 0; j < args.Count; j++)
                if (!map.ContainsKey(j))
                    throw string.IsNullOrEmpty(args[j].Name) ? new TsqlError(8144, $"Procedure or function {proc} has too many arguments specified.")
                        : new TsqlError(8145, $"{args[j].Name} is not a parameter for procedure {proc}.");
            return map;
        }

        void ExecStmt(ExecuteSpecification spec, Frame f)
        {
            switch (spec.ExecutableEntity)
            {
                case ExecutableStringList sl:
                    {
                        bool noCount = NoCount;
                        try { RunScript(string.Concat(sl.Strings.Select(s => Conv.To(TType.NVarChar, Eval(s, f)) as string)), new Frame(this, false, f.Depth + 1)); }
                        finally { NoCount = noCount; }
                        return;
                    }
                case ExecutableProcedureReference pr:
                    {
                        var pref = pr.ProcedureReference;
                        string name = pref.ProcedureReference?.Name.BaseIdentifier.Value ?? f.Get(pref.ProcedureVariable.Name)?.Value as string;
                        var tr = new Translator(f);
                        var args = pr.Parameters.Select(p => new ProcArg
                        {
                            Name = p.Variable?.Name, IsOutput = p.IsOutput, IsDefault = p.ParameterValue is DefaultLiteral,
                            Value = p.ParameterValue switch
                            {
                                DefaultLiteral => null,
                                ColumnReferenceExpression c => string.Join(".", c.MultiPartIdentifier.Identifiers.Select(x => x.Value)),
                                var e => Eval(e, f)
                            },
                            Type = p.ParameterValue is ColumnReferenceExpression ? TType.NVarChar : tr.TypeOf(p.ParameterValue)
                        }).ToList();
                        var (status, outs) = CallProc(name, args, f);
                        foreach (var (i, t, v) in outs)
                            if (pr.Parameters[i].ParameterValue is VariableReference vr && f.Get(vr.Name) is Var target) target.Value = Conv.To(target.Type, v, t);
                        if (spec.Variable != null && f.Get(spec.Variable.Name) is Var rv) rv.Value = (long)status;
                        return;
                    }
            }
            throw new TsqlError(40000, "The stand-in does not support this EXEC form.");
        }

        // ---------- transactions and databases ----------
        byte[] Descriptor() => BitConverter.GetBytes((long)Spid << 32 | tranId);

        public void BeginTran()
        {
            // Only the outermost BEGIN TRAN starts a SQLite transaction, and BEGIN IMMEDIATE takes
            // the write lock on the whole file where SQL Server would lock only what is touched.
            // Nested calls only raise the count, as in SQL Server.
            if (TranCount == 0) { Raw("BEGIN IMMEDIATE"); Hold(true); tranId++; Out.EnvChange(8, Descriptor(), Array.Empty<byte>()); }
            TranCount++;
        }

        public void Commit()
        {
            if (TranCount == 0) throw new TsqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
            if (--TranCount == 0) { Raw("COMMIT"); Hold(false); Out.EnvChange(9, Array.Empty<byte>(), Descriptor()); }
        }

        public void Rollback()
        {
            if (TranCount == 0) throw new TsqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
            Raw("ROLLBACK"); Hold(false); TranCount = 0; SchemaChanged();
            Out.EnvChange(10, Array.Empty<byte>(), Descriptor());
        }

        public void CreateDatabase(string db)
        {
            // CREATE DATABASE here takes only a name and makes an empty file. None of SQL Server's
            // options for files, size or collation apply.
            if (Exists(db)) throw new TsqlError(1801, $"Database '{db}' already exists. Choose a different database name.");
            Directory.CreateDirectory(dir);
            // Opening makes the empty file; a session's Open prepares it (WAL, the procedure table) on first use.
            using var c = new SqliteConnection($"Data Source={FileOf(dir, db)};Pooling=False");
            c.Open();
        }
    }
}
