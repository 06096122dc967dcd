// Stands in for Microsoft SQL Server (not available on this machine): turns the T-SQL syntax tree into SQLite SQL,
// and works out the SQL Server type of each result column where the query tells it.
using System.Globalization;
using System.Text;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Engine;

public sealed class ColInfo
{
    public string Name;
    public TypeSpec Type;
    public bool Identity;
    public bool NotNull;
    public bool HasDefault;
    public bool Computed;
    public ColInfo(string name, TypeSpec type) { Name = name; Type = type; }
}

public sealed class Source
{
    public string Name;               // alias or table name, as the query refers to it
    public List<ColInfo> Columns;     // null when unknown
}

public sealed class Scope
{
    public Scope Parent;
    public List<Source> Sources = new();
}

public sealed class Emitter
{
    readonly Session _s;
    readonly Frame _f;
    public readonly Dictionary<string, object> Params = new();
    readonly Dictionary<string, string> _varParams = new();
    int _n;
    // CTE names visible in this statement -> their columns
    readonly Dictionary<string, List<ColInfo>> _ctes = new(StringComparer.OrdinalIgnoreCase);

    public Emitter(Session s, Frame f) { _s = s; _f = f; }

    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    public static string Q(string name) => "\"" + name.Replace("\"", "\"\"") + "\"";

    /// <summary>Values are written into the SQL text instead of parameters (views, defaults: SQLite keeps the text).</summary>
    public bool Inline;

    public string Bind(object value)
    {
        if (Inline) return Literal(value);
        var p = "@p" + (_n++);
        Params[p] = value;
        return p;
    }

    string BindVar(string name)
    {
        if (_varParams.TryGetValue(name, out var p)) return p;
        if (!_f.TryGet(name, out var v))
            throw new SqlError(137, $"Must declare the scalar variable \"{name}\".", 15);
        p = Bind(v.Value);
        _varParams[name] = p;
        return p;
    }

    // ================= CTEs =================
    public string Ctes(List<(string Name, List<string> Cols, QueryExpr Q)> ctes, Scope outer)
    {
        if (ctes == null || ctes.Count == 0) return "";
        var sb = new StringBuilder("WITH ");
        for (int i = 0; i < ctes.Count; i++)
        {
            var (name, cols, q) = ctes[i];
            if (i > 0) sb.Append(", ");
            sb.Append(Q(name));
            if (cols != null) sb.Append('(').Append(string.Join(",", cols.Select(Q))).Append(')');
            sb.Append(" AS (").Append(Query(q, outer)).Append(')');
            var inferred = InferQuery(q, outer);
            if (cols != null && inferred != null)
                for (int k = 0; k < cols.Count && k < inferred.Count; k++) inferred[k] = new ColInfo(cols[k], inferred[k].Type);
            _ctes[name] = inferred;
        }
        if (ctes.Any(c => RefersTo(c.Q, c.Name))) sb.Insert(5, "RECURSIVE ");
        return sb.Append(' ').ToString();
    }

    static bool RefersTo(QueryExpr q, string name) =>
        q.Cores.Any(c => c.From.Any(t => TableRefNames(t).Any(n => n.Equals(name, StringComparison.OrdinalIgnoreCase))));

    static IEnumerable<string> TableRefNames(TableRef t)
    {
        if (t is NamedTable nt) yield return nt.Name;
        if (t is JoinRef j) { foreach (var x in TableRefNames(j.L)) yield return x; foreach (var x in TableRefNames(j.R)) yield return x; }
    }

    // ================= queries =================
    public string Query(QueryExpr q, Scope outer)
    {
        var sb = new StringBuilder();
        bool compound = q.Rest.Count > 0;
        sb.Append(Core(q.First, outer, compound ? null : q, compound));
        foreach (var (op, core) in q.Rest)
            sb.Append(' ').Append(op).Append(' ').Append(Core(core, outer, null, true));
        if (compound)
        {
            if (q.OrderBy.Count > 0)
            {
                // in a compound select SQLite wants result column names or numbers
                var names = InferQuery(q, outer)?.Select(c => c.Name).ToList();
                sb.Append(" ORDER BY ").Append(string.Join(", ", q.OrderBy.Select(o => CompoundOrder(o, names, outer) + (o.Desc ? " DESC" : ""))));
            }
            AppendLimit(sb, null, q, outer);
        }
        return sb.ToString();
    }

    string CompoundOrder(OrderItem o, List<string> names, Scope outer)
    {
        if (o.E is ColRef c && names != null)
        {
            int idx = names.FindIndex(n => n.Equals(c.Name, StringComparison.OrdinalIgnoreCase));
            if (idx >= 0) return (idx + 1).ToString(Inv);
        }
        if (o.E is Lit { V: long l }) return l.ToString(Inv);
        return Expr(o.E, new Scope { Parent = outer });
    }

    void AppendLimit(StringBuilder sb, SelectCore core, QueryExpr q, Scope scope)
    {
        string limit = null, offset = null;
        if (core?.Top != null)
        {
            if (core.TopPercent) throw new SqlError(102, "TOP ... PERCENT is not supported by this server.", 15);
            limit = Expr(core.Top, scope);
        }
        if (q?.Offset != null)
        {
            offset = Expr(q.Offset, scope);
            limit = q.Fetch != null ? Expr(q.Fetch, scope) : "-1";
        }
        if (limit != null) sb.Append(" LIMIT ").Append(limit);
        if (offset != null) sb.Append(" OFFSET ").Append(offset);
    }

    /// <summary>One SELECT. q is given when the ORDER BY / OFFSET of the query belong to this core.</summary>
    string Core(SelectCore c, Scope outer, QueryExpr q, bool inCompound)
    {
        var scope = new Scope { Parent = outer };
        var from = new StringBuilder();
        if (c.From.Count > 0)
        {
            from.Append(" FROM ");
            for (int i = 0; i < c.From.Count; i++)
            {
                if (i > 0) from.Append(", ");
                from.Append(TableRef(c.From[i], scope));
            }
        }
        var sb = new StringBuilder("SELECT ");
        if (c.Distinct) sb.Append("DISTINCT ");
        for (int i = 0; i < c.Items.Count; i++)
        {
            if (i > 0) sb.Append(", ");
            var it = c.Items[i];
            if (it.E is StarExpr st)
            {
                sb.Append(st.Qualifier == null ? "*" : Q(st.Qualifier) + ".*");
                continue;
            }
            sb.Append(Expr(it.E, scope));
            var name = it.Alias ?? (it.E is ColRef cr ? cr.Name : "");
            sb.Append(" AS ").Append(Q(name));
        }
        sb.Append(from);
        if (c.Where != null) sb.Append(" WHERE ").Append(Expr(c.Where, scope));
        if (c.GroupBy.Count > 0) sb.Append(" GROUP BY ").Append(string.Join(", ", c.GroupBy.Select(g => Expr(g, scope))));
        if (c.Having != null) sb.Append(" HAVING ").Append(Expr(c.Having, scope));
        if (q != null && q.OrderBy.Count > 0)
            sb.Append(" ORDER BY ").Append(string.Join(", ", q.OrderBy.Select(o => OrderTerm(o, c, scope) + (o.Desc ? " DESC" : ""))));
        if (inCompound && c.Top != null)
        {
            var inner = new StringBuilder(sb.ToString());
            AppendLimit(inner, c, null, scope);
            return "SELECT * FROM (" + inner + ")";
        }
        AppendLimit(sb, c, q, scope);
        return sb.ToString();
    }

    string OrderTerm(OrderItem o, SelectCore c, Scope scope)
    {
        if (o.E is Lit { V: long l }) return l.ToString(Inv);
        // an alias of the select list
        if (o.E is ColRef { Parts.Length: 1 } cr && c.Items.Any(i => i.Alias != null && i.Alias.Equals(cr.Name, StringComparison.OrdinalIgnoreCase)))
            return Q(cr.Name);
        return Expr(o.E, scope);
    }

    public string TableRef(TableRef t, Scope scope)
    {
        switch (t)
        {
            case NamedTable nt:
                {
                    var (sql, cols, name) = ResolveTable(nt.Parts);
                    var eff = nt.Alias ?? name;
                    scope.Sources.Add(new Source { Name = eff, Columns = cols });
                    if (sql.StartsWith("(")) return sql + " AS " + Q(eff);
                    return nt.Alias != null ? sql + " AS " + Q(nt.Alias) : sql;
                }
            case DerivedTable dt:
                {
                    var inner = new Scope { Parent = scope.Parent };
                    var sql = "(" + Query(dt.Q, scope.Parent) + ")";
                    var cols = InferQuery(dt.Q, scope.Parent);
                    if (dt.ColumnNames != null)
                    {
                        if (cols == null || cols.Count != dt.ColumnNames.Count)
                            throw new SqlError(8158, $"'{dt.Alias}' has more columns than were specified in the column list.");
                        var wrapped = new StringBuilder("(SELECT ");
                        for (int i = 0; i < cols.Count; i++)
                        {
                            if (i > 0) wrapped.Append(", ");
                            wrapped.Append(Q(cols[i].Name)).Append(" AS ").Append(Q(dt.ColumnNames[i]));
                            cols[i] = new ColInfo(dt.ColumnNames[i], cols[i].Type);
                        }
                        wrapped.Append(" FROM ").Append(sql).Append(')');
                        sql = wrapped.ToString();
                    }
                    var alias = dt.Alias ?? ("__d" + (_n++));
                    scope.Sources.Add(new Source { Name = alias, Columns = cols });
                    return sql + " AS " + Q(alias);
                }
            case ValuesTable vt:
                {
                    var sb = new StringBuilder("(SELECT ");
                    int ncol = vt.Rows[0].Count;
                    var names = vt.ColumnNames ?? Enumerable.Range(1, ncol).Select(i => "column" + i).ToList();
                    sb.Append(string.Join(", ", Enumerable.Range(0, ncol).Select(i => "column" + (i + 1) + " AS " + Q(names[i]))));
                    sb.Append(" FROM (VALUES ");
                    sb.Append(string.Join(", ", vt.Rows.Select(r => "(" + string.Join(", ", r.Select(e => Expr(e, scope))) + ")")));
                    sb.Append("))");
                    var alias = vt.Alias ?? ("__v" + (_n++));
                    scope.Sources.Add(new Source { Name = alias, Columns = names.Select((n, i) => new ColInfo(n, InferType(vt.Rows[0][i], scope))).ToList() });
                    return sb + " AS " + Q(alias);
                }
            case JoinRef j:
                {
                    var l = TableRef(j.L, scope);
                    var r = TableRef(j.R, scope);
                    if (j.R is JoinRef) r = "(" + r + ")";
                    var jt = j.Type switch { "INNER" => "INNER JOIN", "LEFT" => "LEFT OUTER JOIN", "RIGHT" => "RIGHT OUTER JOIN", "FULL" => "FULL OUTER JOIN", _ => "CROSS JOIN" };
                    var sb = new StringBuilder(l).Append(' ').Append(jt).Append(' ').Append(r);
                    if (j.On != null) sb.Append(" ON ").Append(Expr(j.On, scope));
                    return sb.ToString();
                }
        }
        throw new SqlError(102, "Unsupported table source.", 15);
    }

    /// <summary>SQL for a table name (a table, a view, a temp table, a CTE, or one of the system views), its columns, and the name used to refer to it.</summary>
    public (string Sql, List<ColInfo> Cols, string Name) ResolveTable(string[] parts)
    {
        var name = parts[^1];
        string schema = parts.Length >= 2 ? parts[^2] : "";
        string db = parts.Length >= 3 ? parts[^3] : "";
        if (parts.Length == 1 && _ctes.TryGetValue(name, out var cteCols)) return (Q(name), cteCols, name);
        var sys = SystemViews.Get(_s, db, schema, name);
        if (sys != null) return (sys.Value.Sql, sys.Value.Cols, name);
        if (db.Length > 0 && !db.Equals(_s.DatabaseName, StringComparison.OrdinalIgnoreCase) && !name.StartsWith("#"))
            throw new SqlError(208, $"Invalid object name '{string.Join(".", parts)}'. (Queries across databases are not supported by this server.)");
        if (name.StartsWith("#"))
        {
            var tcols = _s.Catalog.TableColumns(name, temp: true);
            if (tcols == null) throw new SqlError(208, $"Invalid object name '{name}'.");
            return ("temp." + Q(name), tcols, name);
        }
        var info = _s.Catalog.Object(name);
        if (info == null || info.Kind is not ("U" or "V")) throw new SqlError(208, $"Invalid object name '{name}'.");
        return (Q(info.Name), _s.Catalog.Columns(info.Name), name);
    }

    // ================= expressions =================
    public string Expr(Expr e, Scope scope)
    {
        switch (e)
        {
            case Lit l: return Literal(l.V);
            case ColRef c: return ColumnRef(c, scope);
            case VarRef v: return VarExpr(v);
            case Unary u:
                if (u.Op == "NOT") return "(NOT " + Expr(u.E, scope) + ")";
                return "(" + u.Op + Expr(u.E, scope) + ")";
            case Bin b: return BinExpr(b, scope);
            case IsNullExpr n: return "(" + Expr(n.E, scope) + (n.Not ? " IS NOT NULL)" : " IS NULL)");
            case InExpr i:
                {
                    var left = Expr(i.E, scope);
                    string right = i.Sub != null ? Query(i.Sub, scope) : string.Join(", ", i.List.Select(x => Expr(x, scope)));
                    return "(" + left + (i.Not ? " NOT IN (" : " IN (") + right + "))";
                }
            case BetweenExpr be:
                return "(" + Expr(be.E, scope) + (be.Not ? " NOT BETWEEN " : " BETWEEN ") + Expr(be.Lo, scope) + " AND " + Expr(be.Hi, scope) + ")";
            case LikeExpr le:
                {
                    var s = "__like(" + Expr(le.Pattern, scope) + ", " + Expr(le.E, scope) + (le.Escape != null ? ", " + Expr(le.Escape, scope) : "") + ")";
                    return le.Not ? "(NOT " + s + ")" : s;
                }
            case ExistsExpr ex: return "EXISTS (" + Query(ex.Sub, scope) + ")";
            case SubqueryExpr sq: return "(" + Query(sq.Q, scope) + ")";
            case CaseExpr ce:
                {
                    var sb = new StringBuilder("CASE");
                    if (ce.Operand != null) sb.Append(' ').Append(Expr(ce.Operand, scope));
                    foreach (var (w, t) in ce.Whens) sb.Append(" WHEN ").Append(Expr(w, scope)).Append(" THEN ").Append(Expr(t, scope));
                    if (ce.Else != null) sb.Append(" ELSE ").Append(Expr(ce.Else, scope));
                    return sb.Append(" END").ToString();
                }
            case CastExpr ca:
                {
                    var src = InferType(ca.E, scope);
                    var style = ca.Style != null ? Expr(ca.Style, scope) : "0";
                    return "__cv(" + Expr(ca.E, scope) + ", " + Literal(ca.T.ToString()) + ", " + style + ", " + Literal(src?.ToString()) + ")";
                }
            case FuncCall f: return Func(f, scope);
            case StarExpr: throw new SqlError(102, "Incorrect syntax near '*'.", 15);
        }
        throw new SqlError(102, "Unsupported expression.", 15);
    }

    public static string Literal(object v) => v switch
    {
        null => "NULL",
        long l => l.ToString(Inv),
        decimal d => d.ToString(Inv).Contains('.') ? d.ToString(Inv) : d.ToString(Inv) + ".0",
        double f => double.IsFinite(f) ? f.ToString("R", Inv).Contains('E') || f.ToString("R", Inv).Contains('.') ? f.ToString("R", Inv) : f.ToString("R", Inv) + ".0" : "NULL",
        string s => "'" + s.Replace("'", "''") + "'",
        byte[] b => "X'" + Convert.ToHexString(b) + "'",
        _ => "'" + Convert.ToString(v, Inv)?.Replace("'", "''") + "'"
    };

    string ColumnRef(ColRef c, Scope scope)
    {
        var name = c.Name;
        if (c.Parts.Length == 1)
        {
            return Q(name);
        }
        var q = c.Parts[^2];
        // [dbo].[Table].[Col] or db.dbo.Table.Col: keep the table part
        return Q(q) + "." + Q(name);
    }

    string VarExpr(VarRef v)
    {
        var n = v.Name;
        if (n.StartsWith("@@"))
        {
            return n switch
            {
                "@@identity" => Bind(_s.LastIdentityAny),
                "@@rowcount" => Bind(_s.LastRowCount),
                "@@error" => Bind(_s.LastError),
                "@@trancount" => Bind((long)_s.TranCount),
                "@@version" => Bind(Session.VersionString),
                "@@servername" => Bind(Environment.MachineName),
                "@@spid" => Bind((long)_s.Spid),
                "@@fetch_status" => Bind(-1L),
                "@@language" => Bind("us_english"),
                "@@datefirst" => Bind(7L),
                "@@nestlevel" => Bind((long)_f.NestLevel),
                "@@procid" => Bind(0L),
                "@@servicename" => Bind("MSSQLSERVER"),
                "@@max_precision" => Bind(38L),
                "@@textsize" => Bind(2147483647L),
                "@@options" => Bind(5496L),
                "@@lock_timeout" => Bind(-1L),
                _ => throw new SqlError(137, $"Must declare the scalar variable \"{n}\".", 15)
            };
        }
        return BindVar(n);
    }

    string BinExpr(Bin b, Scope scope)
    {
        var l = Expr(b.L, scope);
        var r = Expr(b.R, scope);
        switch (b.Op)
        {
            case "+":
                if (b.L is Lit { V: long or decimal or double } && b.R is Lit { V: long or decimal or double }) return "(" + l + " + " + r + ")";
                return "__add(" + l + ", " + r + ")";
            case "^": return "__xor(" + l + ", " + r + ")";
            case "/": return "__div(" + l + ", " + r + ")";
            case "%": return "__mod(" + l + ", " + r + ")";
            case "AND": case "OR": return "(" + l + " " + b.Op + " " + r + ")";
            default: return "(" + l + " " + b.Op + " " + r + ")";
        }
    }

    static readonly Dictionary<string, string> Direct = new()
    {
        ["abs"] = "abs", ["upper"] = "upper", ["lower"] = "lower", ["ltrim"] = "__ltrim", ["rtrim"] = "__rtrim", ["replace"] = "__replace",
        ["coalesce"] = "coalesce", ["isnull"] = "ifnull", ["nullif"] = "nullif", ["count"] = "count", ["sum"] = "sum",
        ["min"] = "min", ["max"] = "max", ["avg"] = "avg", ["substring"] = "__substring", ["left"] = "__left", ["right"] = "__right",
        ["len"] = "__len", ["datalength"] = "__datalength", ["charindex"] = "__charindex", ["patindex"] = "__patindex",
        ["char"] = "__char", ["nchar"] = "__char", ["unicode"] = "unicode", ["ascii"] = "unicode", ["round"] = "__round",
        ["floor"] = "__floor", ["ceiling"] = "__ceiling", ["power"] = "__power", ["sqrt"] = "__sqrt", ["sign"] = "__sign",
        ["square"] = "__square", ["exp"] = "__exp", ["log"] = "__log", ["log10"] = "__log10", ["pi"] = "__pi",
        ["getdate"] = "__getdate", ["sysdatetime"] = "__getdate", ["getutcdate"] = "__getutcdate", ["sysutcdatetime"] = "__getutcdate",
        ["year"] = "__year", ["month"] = "__month", ["day"] = "__day", ["isnumeric"] = "__isnumeric", ["isdate"] = "__isdate",
        ["space"] = "__space", ["replicate"] = "__replicate", ["reverse"] = "__reverse", ["stuff"] = "__stuff", ["str"] = "__str",
        ["newid"] = "__newid", ["quotename"] = "__quotename", ["concat"] = "__concat", ["trim"] = "__trim", ["format"] = "__format",
        ["rand"] = "__rand", ["checksum"] = "__checksum", ["binary_checksum"] = "__checksum", ["count_big"] = "count",
        ["eomonth"] = "__eomonth", ["datefromparts"] = "__datefromparts",
        ["string_agg"] = "group_concat", ["translate"] = "__translate", ["difference"] = "__difference", ["soundex"] = "__soundex",
        ["sin"] = "__sin", ["cos"] = "__cos", ["tan"] = "__tan", ["atan"] = "__atan", ["radians"] = "__radians", ["degrees"] = "__degrees",
    };

    string Func(FuncCall f, Scope scope)
    {
        var name = f.Name;
        if (name.StartsWith("dbo.")) name = name.Substring(4);
        if (name.StartsWith("sys.")) name = name.Substring(4);
        string Arg(int i) => i < f.Args.Count ? Expr(f.Args[i], scope) : throw new SqlError(174, $"The {name} function requires {i + 1} argument(s).", 15);
        string Args() => string.Join(", ", f.Args.Select(a => Expr(a, scope)));
        string LitArg(int i) => f.Args.Count > i && f.Args[i] is Lit { V: string s } ? s : (f.Args.Count > i ? Convert.ToString(EvalConst(f.Args[i]), Inv) : null);

        switch (name)
        {
            case "__default": throw new SqlError(102, "DEFAULT is only allowed as a whole VALUES item of a single-row INSERT here.", 15);
            case "count":
                if (f.Star) return "count(*)";
                return "count(" + (f.Distinct ? "DISTINCT " : "") + Args() + ")";
            case "sum": case "min": case "max": case "avg": case "count_big":
                if (f.Star) return "count(*)";
                return Direct[name] + "(" + (f.Distinct ? "DISTINCT " : "") + Args() + ")";
            case "iif": return "(CASE WHEN " + Arg(0) + " THEN " + Arg(1) + " ELSE " + Arg(2) + " END)";
            case "isnull": return "ifnull(" + Arg(0) + ", " + Arg(1) + ")";
            case "datepart": case "datename": return "__" + name + "(" + Literal(DatePartName(f.Args[0])) + ", " + Arg(1) + ")";
            case "dateadd": return "__dateadd(" + Literal(DatePartName(f.Args[0])) + ", " + Arg(1) + ", " + Arg(2) + ")";
            case "datediff": case "datediff_big": return "__datediff(" + Literal(DatePartName(f.Args[0])) + ", " + Arg(1) + ", " + Arg(2) + ")";
            case "scope_identity": return Bind(_f.LastIdentity);
            case "ident_current":
                return Bind(_s.Catalog.IdentCurrent(LitArg(0)));
            case "ident_seed": return Bind(1L);
            case "ident_incr": return Bind(1L);
            case "object_id":
                {
                    var n = LitArg(0);
                    return Bind(n == null ? null : _s.Catalog.ObjectIdOf(n, LitArg(1)));
                }
            case "object_name": return Bind(_s.Catalog.ObjectNameOf(EvalConst(f.Args[0])));
            case "col_length":
                return Bind(_s.Catalog.ColLength(LitArg(0), LitArg(1)));
            case "columnproperty": return Bind(null);
            case "objectproperty":
                {
                    var id = EvalConst(f.Args[0]);
                    var prop = LitArg(1);
                    return Bind(_s.Catalog.ObjectProperty(id, prop));
                }
            case "db_name": return Bind(f.Args.Count == 0 ? _s.DatabaseName : _s.Server.DbNameOf(EvalConst(f.Args[0])));
            case "db_id": return Bind(f.Args.Count == 0 ? _s.Server.DbIdOf(_s.DatabaseName) : _s.Server.DbIdOf(LitArg(0)));
            case "schema_name": return Bind("dbo");
            case "schema_id": return Bind(1L);
            case "user_name": case "suser_sname": case "suser_name": case "current_user": case "system_user": case "original_login":
                return Bind(_s.Login);
            case "host_name": return Bind(_s.HostName);
            case "app_name": return Bind(_s.AppName);
            case "serverproperty": return Bind(Session.ServerProperty(LitArg(0)));
            case "databasepropertyex": return Bind(LitArg(1)?.ToLowerInvariant() == "status" ? "ONLINE" : null);
            case "has_dbaccess": return Bind(1L);
            case "is_srvrolemember": case "is_member": return Bind(1L);
            case "error_message": return Bind(_f.CaughtError?.Message);
            case "error_number": return Bind(_f.CaughtError != null ? (long)_f.CaughtError.Number : null);
            case "error_severity": return Bind(_f.CaughtError != null ? (long)_f.CaughtError.Severity : null);
            case "error_state": return Bind(_f.CaughtError != null ? (long)_f.CaughtError.State : null);
            case "error_line": return Bind(_f.CaughtError != null ? (long)_f.CaughtError.Line : null);
            case "error_procedure": return Bind(_f.CaughtError?.Proc);
            case "xact_state": return Bind(_s.TranCount > 0 ? 1L : 0L);
            case "@@rowcount": return Bind(_s.LastRowCount);
            case "nchar": case "char": return "__char(" + Arg(0) + ")";
        }
        if (Direct.TryGetValue(name, out var fn))
            return fn + "(" + (f.Distinct ? "DISTINCT " : "") + (f.Star ? "*" : Args()) + ")";
        if (_s.Catalog.Object(name) is { Kind: "FN" })
            throw new SqlError(4121, $"User-defined functions are not supported by this server ('{f.Name}').");
        throw new SqlError(195, $"'{f.Name}' is not a recognized built-in function name.", 15);
    }

    static string DatePartName(Expr e) => e switch
    {
        ColRef c => c.Name.ToLowerInvariant(),
        Lit { V: string s } => s.ToLowerInvariant(),
        _ => throw new SqlError(1023, "Invalid parameter 1 specified for datepart.", 15)
    };

    object EvalConst(Expr e)
    {
        switch (e)
        {
            case Lit l: return l.V;
            case VarRef v: return _f.TryGet(v.Name, out var x) ? x.Value : null;
            case FuncCall { Name: "object_id" } f:
                return _s.Catalog.ObjectIdOf(f.Args.Count > 0 ? Convert.ToString(EvalConst(f.Args[0]), Inv) : null, f.Args.Count > 1 ? Convert.ToString(EvalConst(f.Args[1]), Inv) : null);
            case FuncCall { Name: "db_id" } f2:
                return f2.Args.Count == 0 ? _s.Server.DbIdOf(_s.DatabaseName) : _s.Server.DbIdOf(Convert.ToString(EvalConst(f2.Args[0]), Inv));
        }
        return _s.EvalScalar(e, _f);
    }

    // ================= type inference =================
    public List<ColInfo> InferQuery(QueryExpr q, Scope outer)
    {
        try
        {
            var first = InferCore(q.First, outer);
            if (first == null) return null;
            foreach (var (_, core) in q.Rest)
            {
                var other = InferCore(core, outer);
                if (other == null || other.Count != first.Count) return first.Select(c => new ColInfo(c.Name, null)).ToList();
                for (int i = 0; i < first.Count; i++)
                    first[i] = new ColInfo(first[i].Name, Wider(first[i].Type, other[i].Type));
            }
            return first;
        }
        catch (SqlError) { return null; }
    }

    List<ColInfo> InferCore(SelectCore c, Scope outer)
    {
        var scope = new Scope { Parent = outer };
        foreach (var t in c.From) AddSources(t, scope);
        var list = new List<ColInfo>();
        foreach (var it in c.Items)
        {
            if (it.E is StarExpr st)
            {
                foreach (var src in scope.Sources)
                {
                    if (st.Qualifier != null && !src.Name.Equals(st.Qualifier, StringComparison.OrdinalIgnoreCase)) continue;
                    if (src.Columns == null) return null;
                    list.AddRange(src.Columns.Select(x => new ColInfo(x.Name, x.Type) { Identity = x.Identity }));
                }
                continue;
            }
            var name = it.Alias ?? (it.E is ColRef cr ? cr.Name : "");
            var ci = new ColInfo(name, InferType(it.E, scope));
            if (it.E is ColRef cr2 && c.GroupBy.Count == 0 && !c.Distinct && c.Items.Count > 0)
            {
                var col = FindColumn(cr2, scope);
                if (col != null && col.Identity && c.From.Count == 1 && c.From[0] is NamedTable) ci.Identity = true;
            }
            list.Add(ci);
        }
        return list;
    }

    void AddSources(TableRef t, Scope scope)
    {
        switch (t)
        {
            case NamedTable nt:
                {
                    List<ColInfo> cols = null;
                    string name = nt.Name;
                    try { (_, cols, name) = ResolveTable(nt.Parts); } catch (SqlError) { }
                    scope.Sources.Add(new Source { Name = nt.Alias ?? name, Columns = cols });
                    break;
                }
            case DerivedTable dt:
                {
                    var cols = InferQuery(dt.Q, scope.Parent);
                    if (cols != null && dt.ColumnNames != null && cols.Count == dt.ColumnNames.Count)
                        cols = cols.Select((c, i) => new ColInfo(dt.ColumnNames[i], c.Type)).ToList();
                    scope.Sources.Add(new Source { Name = dt.Alias ?? "", Columns = cols });
                    break;
                }
            case ValuesTable vt:
                {
                    var names = vt.ColumnNames ?? Enumerable.Range(1, vt.Rows[0].Count).Select(i => "column" + i).ToList();
                    scope.Sources.Add(new Source { Name = vt.Alias ?? "", Columns = names.Select((n, i) => new ColInfo(n, InferType(vt.Rows[0][i], scope))).ToList() });
                    break;
                }
            case JoinRef j:
                AddSources(j.L, scope);
                AddSources(j.R, scope);
                break;
        }
    }

    static ColInfo FindColumn(ColRef c, Scope scope)
    {
        for (var s = scope; s != null; s = s.Parent)
        {
            foreach (var src in s.Sources)
            {
                if (c.Qualifier != null && !src.Name.Equals(c.Qualifier, StringComparison.OrdinalIgnoreCase)) continue;
                var col = src.Columns?.FirstOrDefault(x => x.Name.Equals(c.Name, StringComparison.OrdinalIgnoreCase));
                if (col != null) return col;
            }
        }
        return null;
    }

    static readonly string[] Precedence = { "sql_variant", "datetime2", "datetime", "smalldatetime", "date", "time", "float", "real", "decimal", "numeric", "money", "smallmoney", "bigint", "int", "smallint", "tinyint", "bit", "ntext", "text", "image", "uniqueidentifier", "nvarchar", "nchar", "varchar", "char", "varbinary", "binary" };

    static int Rank(TypeSpec t) { var i = Array.IndexOf(Precedence, t.Name); return i < 0 ? 100 : i; }

    public static TypeSpec Wider(TypeSpec a, TypeSpec b)
    {
        if (a == null) return b;
        if (b == null) return a;
        if (a.IsString && b.IsString)
        {
            var uni = a.Name.StartsWith("n") || b.Name.StartsWith("n");
            var len = Math.Max(a.Length, b.Length);
            return TypeSpec.Of(uni ? "nvarchar" : "varchar", len < 0 ? 4000 : len);
        }
        if ((a.Name is "decimal" or "numeric") && (b.Name is "decimal" or "numeric"))
            return TypeSpec.Of("decimal", -1, Math.Min(38, Math.Max(a.Precision - a.Scale, b.Precision - b.Scale) + Math.Max(a.Scale, b.Scale)), Math.Max(a.Scale, b.Scale));
        return Rank(a) <= Rank(b) ? a : b;
    }

    public TypeSpec InferType(Expr e, Scope scope)
    {
        switch (e)
        {
            case Lit l:
                return l.V switch
                {
                    null => null,
                    long v => v is >= int.MinValue and <= int.MaxValue ? TypeSpec.Of("int") : TypeSpec.Of("bigint"),
                    decimal d => TypeSpec.Of("decimal", -1, Math.Max(DecDigits(d), DecScale(d) + 1), DecScale(d)),
                    double => TypeSpec.Of("float"),
                    string s => TypeSpec.Of(l.Unicode ? "nvarchar" : "varchar", Math.Max(1, s.Length)),
                    byte[] b => TypeSpec.Of("varbinary", Math.Max(1, b.Length)),
                    _ => null
                };
            case ColRef c: return FindColumn(c, scope)?.Type;
            case VarRef v:
                if (v.Name.StartsWith("@@")) return v.Name is "@@identity" ? TypeSpec.Of("numeric", -1, 38, 0) : v.Name is "@@version" or "@@servername" or "@@language" or "@@servicename" ? TypeSpec.Of("nvarchar", 128) : TypeSpec.Of("int");
                return _f.TryGet(v.Name, out var vv) ? vv.Type : null;
            case Unary u: return u.Op == "NOT" ? null : InferType(u.E, scope);
            case Bin b:
                {
                    if (b.Op is "AND" or "OR" or "=" or "<>" or "<" or ">" or "<=" or ">=") return null;
                    var lt = InferType(b.L, scope); var rt = InferType(b.R, scope);
                    if (lt == null && b.L is Lit { V: null }) lt = rt;
                    if (rt == null && b.R is Lit { V: null }) rt = lt;
                    if (b.Op == "+" && lt != null && rt != null && lt.IsString && rt.IsString)
                    {
                        var uni = lt.Name.StartsWith("n") || rt.Name.StartsWith("n");
                        long len = (long)Math.Max(lt.Length, 1) + Math.Max(rt.Length, 1);
                        int max = uni ? 4000 : 8000;
                        return TypeSpec.Of(uni ? "nvarchar" : "varchar", lt.Length == int.MaxValue || rt.Length == int.MaxValue || len > max ? (len > max ? int.MaxValue : (int)len) : (int)len);
                    }
                    if (lt == null || rt == null) return null;
                    if (lt.IsString || rt.IsString) return lt.IsString ? rt : lt;
                    if (b.Op == "/" && lt.IsInteger && rt.IsInteger) return Wider(lt, rt);
                    if (lt.IsExact && rt.IsExact && (lt.Name is "decimal" or "numeric" || rt.Name is "decimal" or "numeric"))
                        return TypeSpec.Of("decimal", -1, 38, Math.Max(Math.Max(lt.Scale, rt.Scale), b.Op is "/" or "*" ? 6 : 0));
                    var w = Wider(lt, rt);
                    if (w.Name == "bit") w = TypeSpec.Of("int");
                    if (w.Name is "tinyint" or "smallint" && b.Op is not ("&" or "|" or "^")) w = TypeSpec.Of("int");
                    return w;
                }
            case CastExpr ca: return ca.T;
            case CaseExpr ce:
                {
                    TypeSpec t = null;
                    foreach (var (_, th) in ce.Whens) t = Wider(t, InferType(th, scope));
                    if (ce.Else != null) t = Wider(t, InferType(ce.Else, scope));
                    return t;
                }
            case SubqueryExpr sq:
                {
                    var cols = InferQuery(sq.Q, scope);
                    return cols != null && cols.Count == 1 ? cols[0].Type : null;
                }
            case FuncCall f:
                {
                    var name = f.Name.StartsWith("dbo.") ? f.Name.Substring(4) : f.Name;
                    TypeSpec A(int i) => i < f.Args.Count ? InferType(f.Args[i], scope) : null;
                    switch (name)
                    {
                        case "count": case "len": case "charindex": case "patindex": case "datalength": case "unicode": case "ascii":
                        case "datepart": case "datediff": case "year": case "month": case "day": case "isnumeric": case "isdate":
                        case "object_id": case "db_id": case "col_length": case "checksum": case "error_number": case "error_severity":
                        case "error_state": case "error_line": case "xact_state": case "sign" when A(0)?.IsInteger == true:
                            return TypeSpec.Of("int");
                        case "count_big": case "datediff_big": return TypeSpec.Of("bigint");
                        case "sum":
                            {
                                var t = A(0);
                                if (t == null) return null;
                                if (t.Name is "tinyint" or "smallint" or "bit") return TypeSpec.Of("int");
                                if (t.Name is "decimal" or "numeric") return TypeSpec.Of("decimal", -1, 38, t.Scale);
                                if (t.Name == "smallmoney") return TypeSpec.Of("money");
                                if (t.Name == "real") return TypeSpec.Of("float");
                                return t.IsNumeric ? t : null;
                            }
                        case "avg":
                            {
                                var t = A(0);
                                if (t == null) return null;
                                if (t.IsInteger || t.Name == "bit") return TypeSpec.Of("int");
                                if (t.Name is "decimal" or "numeric") return TypeSpec.Of("decimal", -1, 38, Math.Max(6, t.Scale));
                                return t.IsNumeric ? (t.Name == "real" ? TypeSpec.Of("float") : t) : null;
                            }
                        case "min": case "max": case "abs": case "floor": case "ceiling": case "round": return A(0);
                        case "isnull": return A(0) ?? A(1);
                        case "coalesce": { TypeSpec t = null; for (int i = 0; i < f.Args.Count; i++) t = Wider(t, A(i)); return t; }
                        case "nullif": return A(0);
                        case "iif": return Wider(A(1), A(2));
                        case "substring": case "left": case "right": case "ltrim": case "rtrim": case "trim": case "upper": case "lower": case "reverse":
                        case "replace": case "stuff":
                            {
                                var t = A(0);
                                return t != null && t.IsString ? TypeSpec.Of(t.Name is "varchar" or "char" or "text" ? "varchar" : "nvarchar", t.Name is "ntext" or "text" ? int.MaxValue : t.Length) : TypeSpec.Of("nvarchar", 4000);
                            }
                        case "char": return TypeSpec.Of("char", 1);
                        case "nchar": return TypeSpec.Of("nchar", 1);
                        case "space": case "replicate": case "str": case "concat": case "quotename": case "format": case "string_agg": case "translate":
                            return TypeSpec.Of("nvarchar", 4000);
                        case "db_name": case "object_name": case "user_name": case "suser_sname": case "host_name": case "app_name":
                        case "schema_name": case "datename": case "error_message": case "error_procedure": case "serverproperty":
                            return TypeSpec.Of("nvarchar", 128);
                        case "getdate": case "getutcdate": case "sysdatetime": case "dateadd": case "eomonth": case "datefromparts":
                            return TypeSpec.Of(name == "dateadd" ? A(2)?.Name is "date" or "smalldatetime" or "datetime2" ? A(2).Name : "datetime" : name is "eomonth" or "datefromparts" ? "date" : "datetime");
                        case "scope_identity": case "ident_current": return TypeSpec.Of("numeric", -1, 38, 0);
                        case "newid": return TypeSpec.Of("uniqueidentifier");
                        case "power": case "sqrt": case "exp": case "log": case "log10": case "pi": case "rand": case "square":
                        case "sin": case "cos": case "tan": case "atan": case "stdev": case "var":
                            return TypeSpec.Of("float");
                    }
                    return null;
                }
        }
        return null;
    }

    static int DecScale(decimal d) => (decimal.GetBits(d)[3] >> 16) & 0xFF;
    static int DecDigits(decimal d) => Math.Abs(d).ToString(Inv).Replace(".", "").TrimStart('0').Length;
}
