// Part of the SQL Server stand-in (see Program.cs): turns T-SQL expressions and queries, as
// parsed by ScriptDom, into SQLite SQL.
using System;
using System.Collections.Generic;
using System.Linq;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn
{
    /// <summary>
    /// Builds SQLite SQL text from ScriptDom T-SQL trees, with Expr, Pred and Query calling one
    /// another. TypeOf infers SQL Server types so that Coerce and Compare can add conversions.
    /// Literal variable values and session values reach SQLite as parameters collected in Args.
    /// Table sources push their column lists onto a stack of scopes, which Spec opens and closes
    /// for each query level, and ColType searches that stack from the innermost scope outward.
    /// </summary>
    sealed class ColInfo { public string Name; public TType Type; public string Var; public ColInfo(string n, TType t) { Name = n; Type = t; } }
    sealed class Source { public string Alias, Table; public List<ColInfo> Cols; }

    /// <summary>
    /// Turns T-SQL expressions and queries (ScriptDom trees) into SQLite SQL. Variables become SQLite parameters
    /// (Args); types are inferred the way SQL Server types them, so comparisons and results convert as it would.
    /// </summary>
    sealed class Translator
    {
        readonly Frame f;
        Session Session => f.Session;
        public readonly Dictionary<string, object> Args = new(StringComparer.OrdinalIgnoreCase);
        readonly List<List<Source>> scopes = new();
        int argNo;

        public Translator(Frame f) { this.f = f; }
        public static string QuoteName(string id) => "[" + id + "]";
        static bool SameName(string a, string b) => string.Equals(a, b, StringComparison.OrdinalIgnoreCase);
        static string Lit(string s) => "'" + s.Replace("'", "''") + "'";
        public string Arg(object v) { string p = "@a" + argNo++; Args[p] = v; return p; }
        public void PushScope(params Source[] s) => scopes.Add(s.ToList());
        public List<Source> Scope => scopes[^1];

        string Var(string name)
        {
            var v = f.Get(name) ?? throw new TsqlError(137, $"Must declare the scalar variable \"{name}\".", 15);
            string p = "@v_" + name.TrimStart('@').ToLowerInvariant();
            Args[p] = v.Value; return p;
        }

        // ---------- scalar expressions ----------
        public string Expr(ScalarExpression e)
        {
            switch (e)
            {
                case IntegerLiteral i: return i.Value;
                case NumericLiteral n: return n.Value;
                case RealLiteral r: return r.Value;
                case MoneyLiteral m: return m.Value.TrimStart('$', '£', '€');
                case StringLiteral s: return Lit(s.Value);
                case NullLiteral: return "NULL";
                case BinaryLiteral b: { var h = b.Value[2..]; return "X'" + (h.Length % 2 == 1 ? "0" + h : h) + "'"; }
                case IdentifierLiteral il: return Lit(il.Value);
                case DefaultLiteral: throw new TsqlError(40000, "DEFAULT is only supported as a whole INSERT value.");
                case VariableReference v: return Var(v.Name);
                case GlobalVariableExpression g: return Arg(Session.Global(g.Name));
                case ColumnReferenceExpression c: return Col(c);
                case ParenthesisExpression p: return "(" + Expr(p.Expression) + ")";
                case UnaryExpression u:
                    return u.UnaryExpressionType switch
                    {
                        UnaryExpressionType.Negative => "(-" + Expr(u.Expression) + ")",
                        UnaryExpressionType.BitwiseNot => "(~" + Expr(u.Expression) + ")",
                        _ => Expr(u.Expression)
                    };
                case BinaryExpression b: return Binary(b);
                case FunctionCall fc: return Func(fc);
                case CastCall c: return Cast(c.DataType, c.Parameter, null);
                case ConvertCall c: return Cast(c.DataType, c.Parameter, c.Style);
                case SearchedCaseExpression sc:
                    return "(CASE" + string.Concat(sc.WhenClauses.Select(w => $" WHEN {Pred(w.WhenExpression)} THEN {Expr(w.ThenExpression)}"))
                        + (sc.ElseExpression != null ? " ELSE " + Expr(sc.ElseExpression) : "") + " END)";
                case SimpleCaseExpression sc:
                    return "(CASE " + Expr(sc.InputExpression) + string.Concat(sc.WhenClauses.Select(w => $" WHEN {Expr(w.WhenExpression)} THEN {Expr(w.ThenExpression)}"))
                        + (sc.ElseExpression != null ? " ELSE " + Expr(sc.ElseExpression) : "") + " END)";
                case ScalarSubquery sq: return "(" + Query(sq.QueryExpression, out _) + ")";
            }
            throw new TsqlError(40000, $"The stand-in does not support the expression {e.GetType().Name}.");
        }

        string Col(ColumnReferenceExpression c)
        {
            if (c.ColumnType == ColumnType.Wildcard) return c.MultiPartIdentifier == null ? "*" : QuoteName(c.MultiPartIdentifier.Identifiers[^1].Value) + ".*";
            var ids = c.MultiPartIdentifier.Identifiers;
            return ids.Count == 1 ? QuoteName(ids[0].Value) : QuoteName(ids[^2].Value) + "." + QuoteName(ids[^1].Value);
        }

        string Binary(BinaryExpression b)
        {
            TType tl = TypeOf(b.FirstExpression), tr = TypeOf(b.SecondExpression);
            string l = Expr(b.FirstExpression), r = Expr(b.SecondExpression);
            switch (b.BinaryExpressionType)
            {
                case BinaryExpressionType.Add:
                    if (tl?.IsString == true && tr?.IsString == true) return $"({l} || {r})";
                    if (tl?.IsDate == true && tr?.IsNumeric == true) return $"_dateadd('day', {r}, {l})";
                    if (tr?.IsDate == true && tl?.IsNumeric == true) return $"_dateadd('day', {l}, {r})";
                    if (tl?.IsNumeric == true && tr?.IsNumeric == true) return $"({l} + {r})";
                    return $"_plus({l}, {r})";
                case BinaryExpressionType.Subtract:
                    if (tl?.IsDate == true && tr?.IsNumeric == true) return $"_dateadd('day', -({r}), {l})";
                    return $"({l} - {r})";
                case BinaryExpressionType.Multiply: return $"({l} * {r})";
                case BinaryExpressionType.Divide: return $"_div({l}, {r})";
                case BinaryExpressionType.Modulo: return $"({l} % {r})";
                case BinaryExpressionType.BitwiseAnd: return $"({l} & {r})";
                case BinaryExpressionType.BitwiseOr: return $"({l} | {r})";
                case BinaryExpressionType.BitwiseXor: return $"(({l} | {r}) - ({l} & {r}))";
            }
            throw new TsqlError(40000, $"The stand-in does not support the operator {b.BinaryExpressionType}.");
        }

        string Cast(DataTypeReference dt, ScalarExpression e, ScalarExpression style)
        {
            var t = TType.From(dt, true); var src = TypeOf(e);
            return $"_cast('{t.Decl}', {Expr(e)}, {(style != null ? Expr(style) : "-1")}, '{src?.Decl}')";
        }

        static string DatePart(ScalarExpression e) => e switch
        {
            ColumnReferenceExpression c => c.MultiPartIdentifier.Identifiers[^1].Value,
            Literal s => s.Value,
            _ => throw new TsqlError(155, $"Invalid date part {e.GetType().Name}.")
        };

        string Func(FunctionCall fc)
        {
            string n = fc.FunctionName.Value.ToUpperInvariant();
            var p = fc.Parameters;
            string ParamSql(int i) => Expr(p[i]);
            string All() => string.Join(", ", p.Select(Expr));
            string distinct = fc.UniqueRowFilter == UniqueRowFilter.Distinct ? "DISTINCT " : "";
            // A windowed call is rejected here with error 40000, whereas SQL Server accepts OVER
            // on aggregate and ranking functions.
            if (fc.OverClause != null) throw new TsqlError(40000, "The stand-in does not support OVER.");
            // Only the names handled below are known. Any other function, such as LEN or AVG, gets
            // error 195 here, although SQL Server recognizes it as a built-in function.
            switch (n)
            {
                case "GETDATE": return "getdate()";
                case "ISNULL":
                    {
                        var t0 = TypeOf(p[0]); var t1 = TypeOf(p[1]);
                        string b = t0 != null && t1 != null && t0.IsString != t1.IsString ? $"_conv('{t0.Decl}', {ParamSql(1)})" : ParamSql(1);
                        return $"ifnull({ParamSql(0)}, {b})";
                    }
                case "DATEADD": return $"_dateadd('{DatePart(p[0])}', {ParamSql(1)}, {ParamSql(2)})";
                case "SUBSTRING": return $"substr({All()})";
                case "REPLACE": return $"replace({All()})";
                case "CHARINDEX": return $"_charindex({All()})";
                case "SCOPE_IDENTITY": return Arg(f.ScopeIdentity);
                case "COUNT":
                    return p.Count == 1 && p[0] is ColumnReferenceExpression { ColumnType: ColumnType.Wildcard } ? "count(*)" : $"count({distinct}{ParamSql(0)})";
                case "SUM": case "MIN": case "MAX": return $"{n.ToLowerInvariant()}({distinct}{ParamSql(0)})";
            }
            throw new TsqlError(195, $"'{fc.FunctionName.Value}' is not a recognized built-in function name.", 15);
        }

        // ---------- types ----------
        public TType TypeOf(ScalarExpression e)
        {
            switch (e)
            {
                // An integer literal that fits in a long but not in an int is typed bigint here.
                // SQL Server types such a literal as numeric (decimal) instead, so results that
                // depend on its type can differ.
                case IntegerLiteral i: return long.TryParse(i.Value, out var l) && l is >= int.MinValue and <= int.MaxValue ? TType.Int : l != 0 ? TType.BigInt : new TType("numeric", 0, 38, 0);
                case NumericLiteral n: { var v = n.Value.TrimStart('-', '+'); int dot = v.IndexOf('.'); int sc = dot < 0 ? 0 : v.Length - dot - 1; return new TType("numeric", 0, Math.Max(v.Replace(".", "").Length, sc), sc); }
                case RealLiteral: return TType.Float;
                case MoneyLiteral: return TType.Money;
                case StringLiteral s: return new TType(s.IsNational ? "nvarchar" : "varchar", Math.Max(1, s.Value.Length));
                case BinaryLiteral: return TType.VarBinary;
                case VariableReference v: return f.Get(v.Name)?.Type;
                case GlobalVariableExpression: return TType.Identity;
                case ColumnReferenceExpression c: return ColType(c);
                case ParenthesisExpression p: return TypeOf(p.Expression);
                case UnaryExpression u: return TypeOf(u.Expression);
                case BinaryExpression b:
                    {
                        TType tl = TypeOf(b.FirstExpression), tr = TypeOf(b.SecondExpression);
                        if (tl?.IsString == true && tr?.IsString == true) return new TType(tl.IsUnicode || tr.IsUnicode ? "nvarchar" : "varchar", tl.IsLob || tr.IsLob ? -1 : Math.Min(tl.Length + tr.Length, 8000));
                        if (tl?.IsDate == true || tr?.IsDate == true) return tl?.IsDate == true ? tl : tr;
                        if (tl?.IsString == true) return tr; if (tr?.IsString == true) return tl;
                        return TType.Higher(tl, tr);
                    }
                case CastCall c: return TType.From(c.DataType, true);
                case ConvertCall c: return TType.From(c.DataType, true);
                case CaseExpression ce:
                    {
                        var ts = (ce is SearchedCaseExpression s ? s.WhenClauses.Cast<WhenClause>() : ((SimpleCaseExpression)ce).WhenClauses).Select(w => TypeOf(w.ThenExpression)).ToList();
                        if (ce.ElseExpression != null) ts.Add(TypeOf(ce.ElseExpression));
                        return ts.Aggregate((TType)null, TType.Higher);
                    }
                case ScalarSubquery sq: { Query(sq.QueryExpression, out var cols); return cols?.FirstOrDefault()?.Type; }
                case FunctionCall fc:
                    {
                        var p = fc.Parameters; TType ParamType(int i) => i < p.Count ? TypeOf(p[i]) : null;
                        switch (fc.FunctionName.Value.ToUpperInvariant())
                        {
                            case "GETDATE": return TType.DateTime;
                            case "ISNULL": return ParamType(0) ?? ParamType(1);
                            case "DATEADD": return ParamType(2)?.IsDate == true ? ParamType(2) : TType.DateTime;
                            case "CHARINDEX": case "COUNT": return TType.Int;
                            case "SUBSTRING": case "REPLACE": return StringOf(ParamType(0));
                            case "MIN": case "MAX": return ParamType(0);
                            case "SCOPE_IDENTITY": return TType.Identity;
                            case "SUM":
                                {
                                    var t = ParamType(0);
                                    if (t == null) return null;
                                    if (t.Name is "tinyint" or "smallint" or "bit") return TType.Int;
                                    if (t.Name is "decimal" or "numeric") return new TType("decimal", 0, 38, t.Scale);
                                    if (t.Name is "smallmoney") return TType.Money;
                                    if (t.Name == "real") return TType.Float;
                                    return t;
                                }
                        }
                        return null;
                    }
            }
            return null;
        }

        static TType StringOf(TType t) => t != null && t.IsString ? t : TType.NVarChar;

        TType ColType(ColumnReferenceExpression c)
        {
            if (c.MultiPartIdentifier == null) return null;
            var ids = c.MultiPartIdentifier.Identifiers;
            string col = ids[^1].Value, qual = ids.Count > 1 ? ids[^2].Value : null;
            for (int i = scopes.Count - 1; i >= 0; i--)
                foreach (var s in scopes[i])
                {
                    if (qual != null && !SameName(s.Alias, qual)) continue;
                    var ci = s.Cols?.FirstOrDefault(x => SameName(x.Name, col));
                    if (ci != null) return ci.Type;
                }
            return null;
        }

        // ---------- predicates ----------
        public string Pred(BooleanExpression b)
        {
            switch (b)
            {
                case BooleanComparisonExpression c:
                    {
                        string op = c.ComparisonType switch
                        {
                            BooleanComparisonType.Equals => "=", BooleanComparisonType.GreaterThan => ">", BooleanComparisonType.LessThan => "<",
                            BooleanComparisonType.GreaterThanOrEqualTo or BooleanComparisonType.NotLessThan => ">=",
                            BooleanComparisonType.LessThanOrEqualTo or BooleanComparisonType.NotGreaterThan => "<=",
                            BooleanComparisonType.NotEqualToBrackets or BooleanComparisonType.NotEqualToExclamation => "<>",
                            _ => throw new TsqlError(40000, $"The stand-in does not support the comparison {c.ComparisonType}.")
                        };
                        return Compare(c.FirstExpression, c.SecondExpression, op);
                    }
                case BooleanBinaryExpression bb: return $"({Pred(bb.FirstExpression)} {(bb.BinaryExpressionType == BooleanBinaryExpressionType.And ? "AND" : "OR")} {Pred(bb.SecondExpression)})";
                case BooleanNotExpression n: return $"(NOT {Pred(n.Expression)})";
                case BooleanParenthesisExpression p: return "(" + Pred(p.Expression) + ")";
                case BooleanIsNullExpression n: return $"({Expr(n.Expression)} IS {(n.IsNot ? "NOT " : "")}NULL)";
                case LikePredicate l:
                    return $"({Expr(l.FirstExpression)} {(l.NotDefined ? "NOT " : "")}LIKE {Expr(l.SecondExpression)}{(l.EscapeExpression != null ? " ESCAPE " + Expr(l.EscapeExpression) : "")})";
                case InPredicate i:
                    {
                        var tx = TypeOf(i.Expression);
                        string list = i.Subquery != null ? Query(i.Subquery.QueryExpression, out _)
                            : string.Join(", ", i.Values.Select(v => Coerce(Expr(v), TypeOf(v), tx)));
                        return $"({Expr(i.Expression)}{(i.NotDefined ? " NOT" : "")} IN ({list}){(tx?.IsString == true ? " COLLATE TSQL" : "")})";
                    }
                case ExistsPredicate e: return $"(EXISTS ({Query(e.Subquery.QueryExpression, out _)}))";
                case BooleanTernaryExpression t:
                    {
                        var tx = TypeOf(t.FirstExpression);
                        return $"({Expr(t.FirstExpression)}{(t.TernaryExpressionType == BooleanTernaryExpressionType.NotBetween ? " NOT" : "")} BETWEEN "
                            + $"{Coerce(Expr(t.SecondExpression), TypeOf(t.SecondExpression), tx)} AND {Coerce(Expr(t.ThirdExpression), TypeOf(t.ThirdExpression), tx)})";
                    }
            }
            throw new TsqlError(40000, $"The stand-in does not support the condition {b.GetType().Name}.");
        }

        /// <summary>A character value compared with a typed one converts to that type, as in SQL Server.</summary>
        static string Coerce(string sql, TType from, TType to) =>
            from != null && to != null && from.IsString && !to.IsString ? $"_conv('{to.Decl}', {sql})" : sql;

        string Compare(ScalarExpression a, ScalarExpression b, string op)
        {
            TType ta = TypeOf(a), tb = TypeOf(b);
            string l = Coerce(Expr(a), ta, tb), r = Coerce(Expr(b), tb, ta);
            bool text = (ta?.IsString == true || tb?.IsString == true) && ta?.IsString != false && tb?.IsString != false;
            return $"({l} {op} {r}{(text ? " COLLATE TSQL" : "")})";
        }

        // ---------- queries ----------
        public string OrderBy(OrderByClause o) => "ORDER BY " + string.Join(", ", o.OrderByElements.Select(x => Expr(x.Expression) + (x.SortOrder == SortOrder.Descending ? " DESC" : "")));

        /// <summary>The SQLite text of a query; cols gets each result column's name and type (null where a * could not be expanded).</summary>
        public string Query(QueryExpression q, out List<ColInfo> cols)
        {
            string sql, limit = null;
            switch (q)
            {
                case QuerySpecification qs: sql = Spec(qs, out cols, out limit); break;
                case QueryParenthesisExpression p: sql = Query(p.QueryExpression, out cols); break;
                case BinaryQueryExpression bq:
                    {
                        string l = Operand(bq.FirstQueryExpression, out cols), r = Operand(bq.SecondQueryExpression, out _);
                        string op = bq.BinaryQueryExpressionType switch { BinaryQueryExpressionType.Union => bq.All ? "UNION ALL" : "UNION", BinaryQueryExpressionType.Except => "EXCEPT", _ => "INTERSECT" };
                        sql = $"{l} {op} {r}"; break;
                    }
                default: throw new TsqlError(40000, $"The stand-in does not support the query {q.GetType().Name}.");
            }
            if (q.OrderByClause != null) sql += " " + OrderBy(q.OrderByClause);
            if (limit != null) sql += " LIMIT " + limit;
            if (q.OffsetClause != null) sql += (limit == null ? " LIMIT " + Expr(q.OffsetClause.FetchExpression) : "") + " OFFSET " + Expr(q.OffsetClause.OffsetExpression);
            return sql;
        }

        string Operand(QueryExpression q, out List<ColInfo> cols)
        {
            bool plain = q is QuerySpecification { TopRowFilter: null, OrderByClause: null };
            string sql = Query(q, out cols);
            return plain ? sql : $"SELECT * FROM ({sql})";
        }

        string Spec(QuerySpecification qs, out List<ColInfo> cols, out string limit)
        {
            scopes.Add(new List<Source>());
            try
            {
                string from = qs.FromClause == null ? null : string.Join(", ", qs.FromClause.TableReferences.Select(TableRef));
                cols = new List<ColInfo>();
                var parts = new List<string>();
                bool unknown = false;
                for (int i = 0; i < qs.SelectElements.Count; i++)
                    switch (qs.SelectElements[i])
                    {
                        case SelectScalarExpression se:
                            {
                                string name = se.ColumnName?.Value ?? (se.Expression is ColumnReferenceExpression c && c.MultiPartIdentifier != null ? c.MultiPartIdentifier.Identifiers[^1].Value : "");
                                parts.Add(Expr(se.Expression) + " AS " + QuoteName(name.Length > 0 ? name : "__c" + i));
                                cols.Add(new ColInfo(name, TypeOf(se.Expression)));
                                break;
                            }
                        case SelectStarExpression st:
                            {
                                string qual = st.Qualifier?.Identifiers[^1].Value;
                                foreach (var s in Scope.Where(s => qual == null || SameName(s.Alias, qual)))
                                {
                                    if (s.Cols == null) { unknown = true; parts.Add(QuoteName(s.Alias) + ".*"); continue; }
                                    foreach (var c in s.Cols) { parts.Add(QuoteName(s.Alias) + "." + QuoteName(c.Name) + " AS " + QuoteName(c.Name)); cols.Add(c); }
                                }
                                if (!Scope.Any(s => qual == null || SameName(s.Alias, qual)))
                                    throw new TsqlError(qual == null ? 263 : 107, qual == null ? "Must specify table to select from." : $"The column prefix '{qual}' does not match with a table name or alias name used in the query.");
                                break;
                            }
                        case SelectSetVariable sv:
                            {
                                string e = Expr(sv.Expression);
                                if (sv.AssignmentKind != AssignmentKind.Equals) e = $"_plus({Var(sv.Variable.Name)}, {e})";
                                parts.Add(e + " AS " + QuoteName("__v" + i));
                                cols.Add(new ColInfo(sv.Variable.Name, TypeOf(sv.Expression)) { Var = sv.Variable.Name });
                                break;
                            }
                    }
                if (unknown) cols = null;
                var sql = "SELECT " + (qs.UniqueRowFilter == UniqueRowFilter.Distinct ? "DISTINCT " : "") + string.Join(", ", parts);
                if (from != null) sql += " FROM " + from;
                if (qs.WhereClause != null) sql += " WHERE " + Pred(qs.WhereClause.SearchCondition);
                // Only plain expressions are accepted. ROLLUP, CUBE and GROUPING SETS, which SQL
                // Server supports, end in error 40000 here.
                if (qs.GroupByClause != null)
                    sql += " GROUP BY " + string.Join(", ", qs.GroupByClause.GroupingSpecifications.Select(g => g is ExpressionGroupingSpecification eg ? Expr(eg.Expression)
                        : throw new TsqlError(40000, "The stand-in supports only plain GROUP BY expressions.")));
                if (qs.HavingClause != null) sql += " HAVING " + Pred(qs.HavingClause.SearchCondition);
                // TOP ... PERCENT fails here with error 40000, while SQL Server returns that share
                // of the rows.
                if (qs.TopRowFilter != null && qs.TopRowFilter.Percent) throw new TsqlError(40000, "The stand-in does not support TOP ... PERCENT.");
                limit = qs.TopRowFilter != null ? Expr(qs.TopRowFilter.Expression) : null;
                return sql;
            }
            finally { scopes.RemoveAt(scopes.Count - 1); }
        }

        public string TableRef(TableReference t)
        {
            switch (t)
            {
                case NamedTableReference n:
                    {
                        var so = n.SchemaObject;
                        string name = so.BaseIdentifier.Value, schema = so.SchemaIdentifier?.Value, alias = n.Alias?.Value;
                        string key = (schema != null && !SameName(schema, "dbo") ? schema + "." : "") + name;
                        if (Catalog.SysViewCols.TryGetValue(key, out var vcols))
                        {
                            Scope.Add(new Source { Alias = alias ?? name, Table = key, Cols = vcols });
                            return "temp." + QuoteName(key) + " AS " + QuoteName(alias ?? name);
                        }
                        // A sys or INFORMATION_SCHEMA object that is not listed in
                        // Catalog.SysViewCols gets error 208, even where SQL Server provides such
                        // a view.
                        if (schema != null && (SameName(schema, "INFORMATION_SCHEMA") || SameName(schema, "sys")))
                            throw new TsqlError(208, $"Invalid object name '{schema}.{name}'.");
                        Scope.Add(new Source { Alias = alias ?? name, Table = name, Cols = Session.Columns(name)?.Select(c => new ColInfo(c.Name, c.Type)).ToList() });
                        return QuoteName(name) + (alias != null ? " AS " + QuoteName(alias) : "");
                    }
                case QualifiedJoin j:
                    {
                        string l = TableRef(j.FirstTableReference), r = TableRef(j.SecondTableReference);
                        if (j.SecondTableReference is JoinTableReference) r = "(" + r + ")";
                        string kind = j.QualifiedJoinType switch { QualifiedJoinType.Inner => "INNER JOIN", QualifiedJoinType.LeftOuter => "LEFT JOIN", QualifiedJoinType.RightOuter => "RIGHT JOIN", _ => "FULL JOIN" };
                        return $"{l} {kind} {r} ON {Pred(j.SearchCondition)}";
                    }
                // Of the unqualified joins, only CROSS JOIN is handled. CROSS APPLY and OUTER
                // APPLY, which are valid in SQL Server, fall through to error 40000.
                case UnqualifiedJoin u when u.UnqualifiedJoinType == UnqualifiedJoinType.CrossJoin:
                    return $"{TableRef(u.FirstTableReference)} CROSS JOIN {TableRef(u.SecondTableReference)}";
                case JoinParenthesisTableReference p: return "(" + TableRef(p.Join) + ")";
                case QueryDerivedTable d:
                    {
                        string sql = Query(d.QueryExpression, out var cols);
                        Scope.Add(new Source { Alias = d.Alias.Value, Cols = cols });
                        return "(" + sql + ") AS " + QuoteName(d.Alias.Value);
                    }
            }
            throw new TsqlError(40000, $"The stand-in does not support the table source {t.GetType().Name}.");
        }
    }
}
