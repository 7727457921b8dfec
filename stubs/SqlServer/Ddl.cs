// Part of the SQL Server stand-in (see Program.cs): CREATE/ALTER/DROP of databases, tables,
// indexes and constraints, and sp_rename, carried out on SQLite.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn
{
    /// <summary>
    /// Schema statements. Tables are created in SQLite with their T-SQL declared types (nvarchar(50), money, ...),
    /// IDENTITY as INTEGER PRIMARY KEY AUTOINCREMENT, text columns in the case-insensitive TSQL collation, and
    /// every constraint named. What SQLite's ALTER TABLE cannot do is done by rebuilding the table.
    /// </summary>
    sealed partial class Session
    {
        static bool SameName(string a, string b) => string.Equals(a, b, StringComparison.OrdinalIgnoreCase);

        void Ddl(TSqlStatement st, Frame f)
        {
            switch (st)
            {
                case CreateTableStatement c: CreateTable(c, f); break;
                case AlterTableAddTableElementStatement a: AlterAdd(a, f); break;
                case AlterTableAlterColumnStatement a: AlterColumn(a); break;
                case AlterTableDropTableElementStatement d: AlterDrop(d); break;
                case DropTableStatement d:
                    foreach (var o in d.Objects)
                    {
                        string t = o.BaseIdentifier.Value;
                        if (Columns(t) == null) { if (d.IsIfExists) continue; throw new TsqlError(3701, $"Cannot drop the table '{t}', because it does not exist or you do not have permission.", 11); }
                        if (Scalar("SELECT 1 FROM main.sqlite_master m, pragma_foreign_key_list(m.name) k WHERE m.type = 'table' AND k.\"table\" = @n COLLATE NOCASE AND m.name <> @n COLLATE NOCASE", Args("@n", t)) != null)
                            throw new TsqlError(3726, $"Could not drop object '{t}' because it is referenced by a FOREIGN KEY constraint.");
                        Raw($"DROP TABLE [{t}]");
                    }
                    break;
                default: throw new TsqlError(40000, $"The stand-in does not support the statement {st.GetType().Name}.");
            }
            SchemaChanged();
        }

        // ---------- CREATE TABLE ----------
        static string ColName(ColumnWithSortOrder c) => c.Column.MultiPartIdentifier.Identifiers[^1].Value;
        static string Refs(ForeignKeyConstraintDefinition fk) =>
            $"[{fk.ReferenceTableName.BaseIdentifier.Value}]" + (fk.ReferencedTableColumns.Count > 0 ? " (" + string.Join(", ", fk.ReferencedTableColumns.Select(c => $"[{c.Value}]")) + ")" : "")
            + Action("DELETE", fk.DeleteAction) + Action("UPDATE", fk.UpdateAction);
        static string Action(string on, DeleteUpdateAction a) => a switch
        {
            DeleteUpdateAction.Cascade => $" ON {on} CASCADE", DeleteUpdateAction.SetNull => $" ON {on} SET NULL", DeleteUpdateAction.SetDefault => $" ON {on} SET DEFAULT", _ => ""
        };

        void CreateTable(CreateTableStatement c, Frame f)
        {
            string t = c.SchemaObjectName.BaseIdentifier.Value;
            if (Columns(t) != null) throw new TsqlError(2714, $"There is already an object named '{t}' in the database.");
            var def = c.Definition;
            var pk = def.TableConstraints.OfType<UniqueConstraintDefinition>().FirstOrDefault(u => u.IsPrimaryKey);
            var ident = def.ColumnDefinitions.FirstOrDefault(x => x.IdentityOptions != null);
            string identPk = null;
            if (ident != null)
            {
                var colPk = ident.Constraints.OfType<UniqueConstraintDefinition>().FirstOrDefault(u => u.IsPrimaryKey);
                if (colPk != null) identPk = colPk.ConstraintIdentifier?.Value ?? $"PK__{t}";
                else if (pk != null && pk.Columns.Count == 1 && SameName(ColName(pk.Columns[0]), ident.ColumnIdentifier.Value)) identPk = pk.ConstraintIdentifier?.Value ?? $"PK__{t}";
                else pk = null;
            }
            var tr = new Translator(f);
            tr.PushScope(new Source { Alias = t, Table = t, Cols = def.ColumnDefinitions.Select(x => new ColInfo(x.ColumnIdentifier.Value, x.DataType == null ? null : TType.From(x.DataType))).ToList() });
            var elems = def.ColumnDefinitions.Select(x => ColumnSql(x, t, tr, x == ident ? identPk : null, false)).ToList();
            foreach (var con in def.TableConstraints)
            {
                if (con == pk && identPk != null) continue;
                if (con is DefaultConstraintDefinition dc)
                {
                    int i = elems.FindIndex(e => SameName(ElemName(e), dc.Column.Value));
                    elems[i] = SetDefault(elems[i], DefaultSql(dc.Expression, TType.From(def.ColumnDefinitions.First(x => SameName(x.ColumnIdentifier.Value, dc.Column.Value)).DataType), false), dc.ConstraintIdentifier?.Value);
                }
                else elems.Add(ConstraintSql(con, t, tr, ident != null));
            }
            // Both #local and ##global temporary tables become SQLite TEMP tables, seen only by
            // the connection that made them, whereas SQL Server shares ##global tables across
            // sessions.
            Raw($"CREATE {(t.StartsWith('#') ? "TEMP " : "")}TABLE [{t}] (\n  {string.Join(",\n  ", elems)}\n)");
            // Only the seed is applied; the identity increment is ignored, so IDENTITY(100, 5)
            // gives 100, 101, 102 rather than 100, 105, 110. A #temp table's identity always
            // starts at 1, whatever its seed.
            if (ident?.IdentityOptions.IdentitySeed != null && !t.StartsWith('#'))
            {
                long seed = (long)Conv.To(TType.BigInt, Eval(ident.IdentityOptions.IdentitySeed, f));
                if (seed != 1) NonQuery("INSERT INTO main.sqlite_sequence (name, seq) VALUES (@n, @s)", Args("@n", t, "@s", seed - 1));
            }
            foreach (var ix in def.Indexes)
                Raw($"CREATE {(ix.Unique ? "UNIQUE " : "")}INDEX [{t}__{ix.Name.Value}] ON [{t}] ({string.Join(", ", ix.Columns.Select(x => $"[{ColName(x)}]"))})");
        }

        string ColumnSql(ColumnDefinition c, string table, Translator tr, string identPk, bool forAdd)
        {
            if (c.DataType == null) throw new TsqlError(40000, "The stand-in does not support computed columns.");
            var t = TType.From(c.DataType); string n = c.ColumnIdentifier.Value;
            var sb = new StringBuilder($"[{n}] ");
            bool notNull = false;
            // An IDENTITY column is declared INTEGER whatever its T-SQL type, and it always
            // becomes SQLite's rowid key, even when the T-SQL declares no primary key on it.
            if (c.IdentityOptions != null) { sb.Append(identPk != null ? $"INTEGER CONSTRAINT [{identPk}] PRIMARY KEY AUTOINCREMENT" : "INTEGER PRIMARY KEY AUTOINCREMENT"); notNull = true; }
            else sb.Append(t.Decl + (t.IsString ? " COLLATE TSQL" : ""));
            foreach (var con in c.Constraints)
                switch (con)
                {
                    case NullableConstraintDefinition nc: notNull |= !nc.Nullable; break;
                    case UniqueConstraintDefinition u when c.IdentityOptions == null:
                        // Unnamed constraints get fixed names such as PK__Orders or
                        // UQ__Orders__Code, where SQL Server appends a generated hexadecimal
                        // suffix to the names it makes.
                        sb.Append($" CONSTRAINT [{u.ConstraintIdentifier?.Value ?? (u.IsPrimaryKey ? $"PK__{table}" : $"UQ__{table}__{n}")}] {(u.IsPrimaryKey ? "PRIMARY KEY" : "UNIQUE")}");
                        notNull |= u.IsPrimaryKey; break;
                    case ForeignKeyConstraintDefinition fk: sb.Append($" CONSTRAINT [{fk.ConstraintIdentifier?.Value ?? $"FK__{table}__{n}"}] REFERENCES {Refs(fk)}"); break;
                    case CheckConstraintDefinition ck: sb.Append($" CONSTRAINT [{ck.ConstraintIdentifier?.Value ?? $"CK__{table}__{n}"}] CHECK ({tr.Pred(ck.CheckCondition)})"); break;
                }
            if (notNull) sb.Append(" NOT NULL");
            if (c.DefaultConstraint != null)
                sb.Append((c.DefaultConstraint.ConstraintIdentifier != null ? $" CONSTRAINT [{c.DefaultConstraint.ConstraintIdentifier.Value}]" : "") + " DEFAULT " + DefaultSql(c.DefaultConstraint.Expression, t, forAdd));
            return sb.ToString();
        }

        string ConstraintSql(ConstraintDefinition con, string table, Translator tr, bool hasIdentity) => con switch
        {
            UniqueConstraintDefinition u => $"CONSTRAINT [{u.ConstraintIdentifier?.Value ?? (u.IsPrimaryKey ? $"PK__{table}" : $"UQ__{table}")}] "
                + $"{(u.IsPrimaryKey && !hasIdentity ? "PRIMARY KEY" : "UNIQUE")} ({string.Join(", ", u.Columns.Select(x => $"[{ColName(x)}]"))})",
            ForeignKeyConstraintDefinition fk => $"CONSTRAINT [{fk.ConstraintIdentifier?.Value ?? $"FK__{table}__{fk.Columns[0].Value}"}] FOREIGN KEY ({string.Join(", ", fk.Columns.Select(x => $"[{x.Value}]"))}) REFERENCES {Refs(fk)}",
            CheckConstraintDefinition ck => $"CONSTRAINT [{ck.ConstraintIdentifier?.Value ?? $"CK__{table}"}] CHECK ({tr.Pred(ck.CheckCondition)})",
            _ => throw new TsqlError(40000, $"The stand-in does not support the constraint {con.GetType().Name}.")
        };

        /// <summary>A column default as SQLite takes it: a literal of the column's type, or the clock for GETDATE().</summary>
        string DefaultSql(ScalarExpression e, TType t, bool forAdd)
        {
            while (e is ParenthesisExpression p) e = p.Expression;
            // On ALTER TABLE ADD, the clock is read once and stored as a constant default, because
            // SQLite's ADD COLUMN takes no non-constant default. Later rows therefore get that
            // time rather than their insert time, as they would in SQL Server.
            if ((e as FunctionCall)?.FunctionName.Value.ToUpperInvariant() == "GETDATE") return forAdd ? Conv.Literal(Conv.Now()) : "(strftime('%Y-%m-%d %H:%M:%f','now','localtime'))";
            // Every other default is evaluated once, here, and kept as a literal, whereas SQL
            // Server evaluates the default expression for each row inserted.
            return Conv.Literal(Conv.To(t, Eval(e, new Frame(this, false, 0))));
        }

        // ---------- table text, split into its columns and constraints ----------
        static List<string> Elements(string sql)
        {
            int open = sql.IndexOf('('), close = sql.LastIndexOf(')');
            string body = sql[(open + 1)..close];
            var list = new List<string>(); int depth = 0, start = 0; char quote = '\0';
            for (int i = 0; i < body.Length; i++)
            {
                char ch = body[i];
                if (quote != '\0') { if (ch == quote) quote = '\0'; continue; }
                if (ch is '\'' or '"') quote = ch;
                else if (ch == '[') quote = ']';
                else if (ch == '(') depth++;
                else if (ch == ')') depth--;
                else if (ch == ',' && depth == 0) { list.Add(body[start..i].Trim()); start = i + 1; }
            }
            list.Add(body[start..].Trim());
            return list.Where(x => x.Length > 0).ToList();
        }
        static bool IsColumn(string e) => !Regex.IsMatch(e, @"^(CONSTRAINT|PRIMARY\s|UNIQUE|CHECK|FOREIGN\s)", RegexOptions.IgnoreCase);
        static string ElemName(string e) => e[0] == '[' ? e[1..e.IndexOf(']')] : e[0] == '"' ? e[1..e.IndexOf('"', 1)] : e.Split(' ')[0];
        static string SetDefault(string e, string dflt, string name) =>
            Regex.Replace(e, @"(\s+CONSTRAINT\s+\[[^\]]+\])?\s+DEFAULT\s.*$", "", RegexOptions.Singleline) + (name != null ? $" CONSTRAINT [{name}]" : "") + " DEFAULT " + dflt;

        string TableSql(string t) => (string)Scalar("SELECT sql FROM main.sqlite_master WHERE type = 'table' AND name = @n COLLATE NOCASE", Args("@n", t))
            ?? throw new TsqlError(4902, $"Cannot find the object \"{t}\" because it does not exist or you do not have permissions.");

        /// <summary>
        /// SQLite's way to change what ALTER TABLE cannot: a new table from the changed column and constraint list,
        /// the rows copied across (converted where copy gives an expression), indexes and identity seed kept.
        /// </summary>
        void Rebuild(string table, Func<List<string>, List<string>> change, Dictionary<string, string> copy = null)
        {
            string sql = TableSql(table);
            string real = (string)Scalar("SELECT name FROM main.sqlite_master WHERE type = 'table' AND name = @n COLLATE NOCASE", Args("@n", table));
            var elems = change(Elements(sql));
            elems = elems.Where(IsColumn).Concat(elems.Where(e => !IsColumn(e))).ToList();
            var old = Columns(real).Select(c => c.Name).ToList();
            var keep = elems.Where(IsColumn).Select(ElemName).Where(n => old.Any(o => SameName(o, n))).ToList();
            var indexes = Rows("SELECT sql FROM main.sqlite_master WHERE type = 'index' AND tbl_name = @n AND sql IS NOT NULL", Args("@n", real), out _, out _).Select(r => (string)r[0]).ToList();
            bool seqTable = Scalar("SELECT 1 FROM main.sqlite_master WHERE name = 'sqlite_sequence'", null) != null;
            object seq = seqTable ? Scalar("SELECT seq FROM main.sqlite_sequence WHERE name = @n", Args("@n", real)) : null;
            Raw("SAVEPOINT rebuild");
            Raw("PRAGMA legacy_alter_table = ON");
            try
            {
                Raw($"ALTER TABLE [{real}] RENAME TO [{real}__old]");
                Raw($"CREATE TABLE [{real}] (\n  {string.Join(",\n  ", elems)}\n)");
                Raw($"INSERT INTO [{real}] ({string.Join(", ", keep.Select(k => $"[{k}]"))}) SELECT {string.Join(", ", keep.Select(k => copy != null && copy.TryGetValue(k, out var x) ? x : $"[{k}]"))} FROM [{real}__old]");
                Raw($"DROP TABLE [{real}__old]");
                foreach (var ix in indexes) Raw(ix);
                if (seq != null) NonQuery("UPDATE main.sqlite_sequence SET seq = max(seq, @s) WHERE name = @n", Args("@n", real, "@s", seq));
                SchemaChanged();
                Raw("RELEASE rebuild");
            }
            catch (Exception)
            {
                Raw("ROLLBACK TO rebuild"); Raw("RELEASE rebuild");
                throw;
            }
            finally { Raw("PRAGMA legacy_alter_table = OFF"); SchemaChanged(); }
        }

        // ---------- ALTER TABLE ----------
        void AlterAdd(AlterTableAddTableElementStatement a, Frame f)
        {
            string t = a.SchemaObjectName.BaseIdentifier.Value;
            var meta = Meta(t);
            var tr = new Translator(f);
            tr.PushScope(new Source
            {
                Alias = t, Table = t,
                Cols = meta.Select(c => new ColInfo(c.Name, c.Type)).Concat(a.Definition.ColumnDefinitions.Select(x => new ColInfo(x.ColumnIdentifier.Value, TType.From(x.DataType)))).ToList()
            });
            foreach (var c in a.Definition.ColumnDefinitions)
            {
                string n = c.ColumnIdentifier.Value;
                if (meta.Any(m => SameName(m.Name, n)))
                    throw new TsqlError(2705, $"Column names in each table must be unique. Column name '{n}' in table '{t}' is specified more than once.");
                if (c.IdentityOptions != null) throw new TsqlError(40000, "The stand-in does not support adding an IDENTITY column.");
                string def = ColumnSql(c, t, tr, null, true);
                try { Raw($"ALTER TABLE [{t}] ADD COLUMN {def}"); }
                catch (SqliteException) { Rebuild(t, els => els.Append(def).ToList()); }
                bool nullable = !c.Constraints.OfType<NullableConstraintDefinition>().Any(x => !x.Nullable);
                if (nullable && c.DefaultConstraint != null && !c.DefaultConstraint.WithValues) Raw($"UPDATE [{t}] SET [{n}] = NULL");
                SchemaChanged(); meta = Meta(t);
            }
            foreach (var con in a.Definition.TableConstraints) AddConstraint(t, con, tr);
        }

        void AddConstraint(string t, ConstraintDefinition con, Translator tr)
        {
            var meta = Meta(t);
            var ident = meta.FirstOrDefault(c => c.Identity);
            string name = con.ConstraintIdentifier?.Value;
            if (name != null && Scalar("SELECT 1 FROM temp.[sys.objects] WHERE name = @n COLLATE NOCASE", Args("@n", name)) != null)
                throw new TsqlError(2714, $"There is already an object named '{name}' in the database.");
            switch (con)
            {
                case UniqueConstraintDefinition u:
                    {
                        var cols = u.Columns.Select(ColName).ToList();
                        foreach (var c in cols) ColOf(meta, c);
                        if (u.IsPrimaryKey && Scalar("SELECT 1 FROM temp.[INFORMATION_SCHEMA.TABLE_CONSTRAINTS] WHERE TABLE_NAME = @n COLLATE NOCASE AND CONSTRAINT_TYPE = 'PRIMARY KEY'", Args("@n", t)) != null)
                            throw new TsqlError(1779, $"Table '{t}' already has a primary key defined on it.");
                        if (u.IsPrimaryKey && ident != null && cols.Count == 1 && SameName(cols[0], ident.Name))
                            Rebuild(t, els => els.Select(e => IsColumn(e) && SameName(ElemName(e), ident.Name)
                                ? e.Replace("INTEGER PRIMARY KEY AUTOINCREMENT", $"INTEGER CONSTRAINT [{name ?? "PK__" + t}] PRIMARY KEY AUTOINCREMENT") : e).ToList());
                        else Rebuild(t, els => els.Append(ConstraintSql(u, t, tr, ident != null)).ToList());
                        break;
                    }
                case ForeignKeyConstraintDefinition fk:
                    try { Rebuild(t, els => els.Append(ConstraintSql(fk, t, tr, false)).ToList()); }
                    catch (SqliteException e) when (e.Message.Contains("FOREIGN KEY constraint failed"))
                    {
                        throw new TsqlError(547, $"The ALTER TABLE statement conflicted with the FOREIGN KEY constraint \"{name}\". The conflict occurred in database \"{Db}\", table \"dbo.{fk.ReferenceTableName.BaseIdentifier.Value}\".");
                    }
                    break;
                case CheckConstraintDefinition ck: Rebuild(t, els => els.Append(ConstraintSql(ck, t, tr, false)).ToList()); break;
                case DefaultConstraintDefinition d:
                    {
                        var col = ColOf(meta, d.Column.Value);
                        string dflt = DefaultSql(d.Expression, col.Type, false);
                        Rebuild(t, els => els.Select(e => IsColumn(e) && SameName(ElemName(e), col.Name) ? SetDefault(e, dflt, name) : e).ToList());
                        break;
                    }
                default: throw new TsqlError(40000, $"The stand-in does not support adding {con.GetType().Name}.");
            }
        }

        void AlterColumn(AlterTableAlterColumnStatement a)
        {
            string t = a.SchemaObjectName.BaseIdentifier.Value;
            var col = ColOf(Meta(t), a.ColumnIdentifier.Value);
            if (col.Identity || a.DataType == null) throw new TsqlError(40000, "The stand-in supports ALTER COLUMN only to change a column's type and nullability.");
            var nt = TType.From(a.DataType);
            bool notNull = a.AlterTableAlterColumnOption == AlterTableAlterColumnOption.NotNull;
            string Retype(string e)
            {
                var m = Regex.Match(e, @"^(\[[^\]]+\]|""[^""]+""|\S+)\s+(\S+)(.*)$", RegexOptions.Singleline);
                string rest = Regex.Replace(m.Groups[3].Value, @"\s+COLLATE\s+TSQL|\s+NOT NULL", "", RegexOptions.IgnoreCase);
                return $"{m.Groups[1].Value} {nt.Decl}{(nt.IsString ? " COLLATE TSQL" : "")}{(notNull ? " NOT NULL" : "")}{rest}";
            }
            Rebuild(t, els => els.Select(e => IsColumn(e) && SameName(ElemName(e), col.Name) ? Retype(e) : e).ToList(),
                new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase) { [col.Name] = $"_conv('{nt.Decl}', [{col.Name}])" });
        }

        void AlterDrop(AlterTableDropTableElementStatement d)
        {
            string t = d.SchemaObjectName.BaseIdentifier.Value;
            foreach (var el in d.AlterTableDropTableElements)
            {
                string n = el.Name.Value;
                if (el.TableElementType == TableElementType.Column)
                {
                    if (!Meta(t).Any(c => SameName(c.Name, n)))
                    {
                        if (el.IsIfExists) continue;
                        throw new TsqlError(4924, $"ALTER TABLE DROP COLUMN failed because column '{n}' does not exist in table '{t}'.");
                    }
                    try { Raw($"ALTER TABLE [{t}] DROP COLUMN [{n}]"); }
                    catch (SqliteException) { Rebuild(t, els => els.Where(e => !(IsColumn(e) && SameName(ElemName(e), n))).ToList()); }
                    SchemaChanged();
                    continue;
                }
                string sql = TableSql(t), esc = Regex.Escape(n);
                if (!Regex.IsMatch(sql, $@"CONSTRAINT\s+[\[""]{esc}[\]""]", RegexOptions.IgnoreCase))
                {
                    if (el.IsIfExists) continue;
                    throw new TsqlError(3728, $"'{n}' is not a constraint.");
                }
                Rebuild(t, els => els.Where(e => !Regex.IsMatch(e, $@"^CONSTRAINT\s+[\[""]{esc}[\]""]", RegexOptions.IgnoreCase))
                    .Select(e => Regex.Replace(e.Replace($"INTEGER CONSTRAINT [{n}] PRIMARY KEY", "INTEGER PRIMARY KEY"),
                        $@"\s+CONSTRAINT\s+[\[""]{esc}[\]""]\s+.*?(?=\s+CONSTRAINT\s|\s+NOT NULL|\s+DEFAULT\s|$)", "", RegexOptions.IgnoreCase | RegexOptions.Singleline)).ToList());
            }
        }

        // ---------- sp_rename ----------
        void Rename(List<string> args)
        {
            if (args.Count < 2) throw new TsqlError(201, "Procedure or function 'sp_rename' expects parameter '@newname', which was not supplied.");
            var parts = args[0].Split('.').Select(p => p.Trim().Trim('[', ']')).Where(p => p.Length > 0).ToList();
            if (parts.Count > 1 && SameName(parts[0], "dbo")) parts.RemoveAt(0);
            string nn = args[1].Trim().Trim('[', ']'), type = args.Count > 2 ? args[2] : null;
            var bad = new TsqlError(15248, "Either the parameter @objname is ambiguous or the claimed @objtype (" + (type ?? "") + ") is wrong.", 11);
            if (SameName(type, "COLUMN") || (type == null && parts.Count == 2))
            {
                if (parts.Count != 2 || Columns(parts[0]) is not List<ColMeta> meta || !meta.Any(c => SameName(c.Name, parts[1]))) throw bad;
                Raw($"ALTER TABLE [{parts[0]}] RENAME COLUMN [{parts[1]}] TO [{nn}]");
            }
            else if (parts.Count == 1 && Columns(parts[0]) != null)
            {
                if (Columns(nn) != null) throw new TsqlError(15335, $"Error: The new name '{nn}' is already in use as a object name and would cause a duplicate that is not permitted.", 11);
                Raw($"ALTER TABLE [{parts[0]}] RENAME TO [{nn}]");
            }
            else if (parts.Count == 1 && NonQuery("UPDATE __procs SET name = @nn WHERE name = @n", Args("@n", parts[0], "@nn", nn)) == 1) { }
            else throw bad;
            SchemaChanged();
            Out.Message(false, 15477, 10, "Caution: Changing any part of an object name could break scripts and stored procedures.", "sp_rename", 1);
        }
    }
}
