// Stands in for Microsoft SQL Server (not available on this machine): SELECT / INSERT / UPDATE / DELETE, with result
// column types as SQL Server would report them, identity values and row counts.
using System.Text;
using Microsoft.Data.Sqlite;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Engine;

public sealed partial class Session
{
    const ushort CmdSelect = 0xC1, CmdInsert = 0xC3, CmdDelete = 0xC4, CmdUpdate = 0xC5;

    // ---------------- SELECT ----------------
    void ExecSelect(SelectStmt s, Frame f, bool inProc)
    {
        var q = s.Q;
        if (q.First.Into != null) { SelectInto(s, f, inProc); return; }
        var em = new Emitter(this, f);
        var prefix = em.Ctes(s.Ctes, null);
        bool assign = q.First.Items.Any(i => i.AssignVar != null);
        if (assign)
        {
            if (!q.First.Items.All(i => i.AssignVar != null) || q.Rest.Count > 0)
                throw new SqlError(141, "A SELECT statement that assigns a value to a variable must not be combined with data-retrieval operations.", 15);
            var slots = q.First.Items.Select(i => f.TryGet(i.AssignVar, out var sl) ? sl : throw new SqlError(137, $"Must declare the scalar variable \"{i.AssignVar}\".", 15)).ToList();
            var sql = prefix + em.Query(q, null);
            long n = 0;
            var pending = new List<object[]>();
            using (var cmd = Cmd(sql, em.Params))
            using (var r = cmd.ExecuteReader())
            {
                while (r.Read())
                {
                    var vals = new object[slots.Count];
                    for (int i = 0; i < slots.Count; i++) vals[i] = r.IsDBNull(i) ? null : r.GetValue(i);
                    pending.Add(vals);
                    n++;
                }
            }
            // each row assigns in turn; the last row's values stay
            foreach (var vals in pending)
                for (int i = 0; i < slots.Count; i++) slots[i].Value = Conv.To(vals[i], slots[i].Type);
            LastRowCount = n;
            if (!_noCount) Sink.Done(n, CmdSelect, inProc);
            return;
        }
        var text = prefix + em.Query(q, null);
        var inferred = em.InferQuery(q, null);
        var (cols, rows) = RunQuery(text, em.Params, inferred);
        Sink.ResultSet(cols, rows);
        LastRowCount = rows.Count;
        Sink.Done(_noCount ? null : rows.Count, CmdSelect, inProc);
    }

    /// <summary>Runs a query and returns its columns (with SQL Server types) and its rows as CLR values of those types.</summary>
    (List<OutCol>, List<object[]>) RunQuery(string sql, Dictionary<string, object> ps, List<ColInfo> inferred)
    {
        using var cmd = Cmd(sql, ps);
        using var r = cmd.ExecuteReader();
        int n = r.FieldCount;
        var names = new string[n];
        var decl = new string[n];
        var baseTable = new string[n];
        var baseCol = new string[n];
        for (int i = 0; i < n; i++)
        {
            // SQLite makes the names of a flattened join unique as "ID:2"; SQL Server repeats them as they are
            names[i] = System.Text.RegularExpressions.Regex.Replace(r.GetName(i), ":[0-9]+$", "");
        }
        try
        {
            var st = r.GetSchemaTable();
            for (int i = 0; i < n && i < st.Rows.Count; i++)
            {
                var row = st.Rows[i];
                decl[i] = row["DataTypeName"] as string;
                baseTable[i] = row["BaseTableName"] as string;
                baseCol[i] = row["BaseColumnName"] as string;
            }
        }
        catch (Exception) { }
        var raw = new List<object[]>();
        while (r.Read())
        {
            var vals = new object[n];
            for (int i = 0; i < n; i++) vals[i] = r.IsDBNull(i) ? null : r.GetValue(i);
            raw.Add(vals);
        }
        var cols = new List<OutCol>();
        var outRows = raw.Select(_ => new object[n]).ToList();
        bool useInferred = inferred != null && inferred.Count == n;
        for (int i = 0; i < n; i++)
        {
            var candidates = new List<TypeSpec>();
            if (useInferred && inferred[i].Type != null) candidates.Add(inferred[i].Type);
            var dt = DeclTypeOf(decl[i], baseTable[i], baseCol[i]);
            if (dt != null) candidates.Add(dt);
            candidates.Add(ValueType(raw, i));
            TypeSpec chosen = null;
            foreach (var t in candidates)
            {
                if (TryConvertColumn(raw, outRows, i, t)) { chosen = t; break; }
            }
            if (chosen == null)
            {
                chosen = TypeSpec.Of("nvarchar", int.MaxValue);
                for (int k = 0; k < raw.Count; k++) outRows[k][i] = raw[k][i] == null ? null : Convert.ToString(raw[k][i], System.Globalization.CultureInfo.InvariantCulture);
            }
            bool ident = useInferred && inferred[i].Identity;
            cols.Add(new OutCol { Name = names[i], Type = chosen, Identity = ident });
        }
        return (cols, outRows);
    }

    TypeSpec DeclTypeOf(string decl, string table, string col)
    {
        // only a column read straight from a table has a declared type (an expression's reported type is its value's)
        if (string.IsNullOrEmpty(decl) || string.IsNullOrEmpty(table)) return null;
        if (decl.Equals("INTEGER", StringComparison.OrdinalIgnoreCase) && !string.IsNullOrEmpty(table))
        {
            var ic = Catalog.IdentityColumn(table, out var it);
            if (ic != null && ic.Equals(col, StringComparison.OrdinalIgnoreCase)) return it;
        }
        return Catalog.DeclType(decl);
    }

    static bool TryConvertColumn(List<object[]> raw, List<object[]> outRows, int i, TypeSpec t)
    {
        try
        {
            for (int k = 0; k < raw.Count; k++)
                outRows[k][i] = raw[k][i] == null ? null : Conv.ToClr(raw[k][i], t);
            return true;
        }
        catch (SqlError) { return false; }
        catch (FormatException) { return false; }
        catch (InvalidCastException) { return false; }
        catch (OverflowException) { return false; }
    }

    /// <summary>The type a column's values call for when nothing else tells it.</summary>
    static TypeSpec ValueType(List<object[]> raw, int i)
    {
        bool anyLong = false, anyDouble = false, anyString = false, anyBlob = false;
        long maxLong = 0; int maxLen = 1;
        foreach (var row in raw)
        {
            switch (row[i])
            {
                case null: break;
                case long l: anyLong = true; maxLong = Math.Max(maxLong, Math.Abs(l == long.MinValue ? long.MaxValue : l)); break;
                case double: anyDouble = true; break;
                case string s: anyString = true; maxLen = Math.Max(maxLen, s.Length); break;
                case byte[] b: anyBlob = true; maxLen = Math.Max(maxLen, b.Length); break;
            }
        }
        if (anyBlob && !anyString && !anyLong && !anyDouble) return TypeSpec.Of("varbinary", maxLen > 8000 ? int.MaxValue : 8000);
        if (anyString) return TypeSpec.Of("nvarchar", maxLen > 4000 ? int.MaxValue : 4000);
        if (anyDouble) return TypeSpec.Of("float");
        if (anyLong) return maxLong > int.MaxValue ? TypeSpec.Of("bigint") : TypeSpec.Of("int");
        return TypeSpec.Of("int");
    }

    void SelectInto(SelectStmt s, Frame f, bool inProc)
    {
        var target = s.Q.First.Into;
        s.Q.First.Into = null;
        List<OutCol> cols; List<object[]> rows;
        try
        {
            var em = new Emitter(this, f);
            var prefix = em.Ctes(s.Ctes, null);
            var text = prefix + em.Query(s.Q, null);
            (cols, rows) = RunQuery(text, em.Params, em.InferQuery(s.Q, null));
        }
        finally { s.Q.First.Into = target; }
        var name = target[^1];
        bool temp = name.StartsWith("#");
        if (temp ? Catalog.TableColumns(name, true) != null : Catalog.Object(name) != null)
            throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
        if (cols.Any(c => string.IsNullOrEmpty(c.Name)))
            throw new SqlError(1038, "An object or column name is missing or empty. For SELECT INTO statements, verify each column has a name.", 15);
        var dup = cols.GroupBy(c => c.Name, StringComparer.OrdinalIgnoreCase).FirstOrDefault(g => g.Count() > 1);
        if (dup != null) throw new SqlError(2705, $"Column names in each table must be unique. Column name '{dup.Key}' in table '{name}' is specified more than once.");
        var ct = new CreateTableStmt { Name = target };
        bool identUsed = false;
        foreach (var c in cols)
        {
            var cd = new ColumnDef { Name = c.Name, Type = c.Type, Nullable = true };
            if (c.Identity && !identUsed) { cd.Identity = true; identUsed = true; }
            ct.Columns.Add(cd);
        }
        CreateTable(ct, f);
        var insertCols = string.Join(", ", cols.Select(c => Emitter.Q(c.Name)));
        var tsql = temp ? "temp." + Emitter.Q(name) : Emitter.Q(name);
        foreach (var row in rows)
        {
            var ps = new Dictionary<string, object>();
            for (int i = 0; i < row.Length; i++) ps["@c" + i] = Conv.FromClr(row[i]);
            NonQuery($"INSERT INTO {tsql} ({insertCols}) VALUES ({string.Join(", ", Enumerable.Range(0, row.Length).Select(i => "@c" + i))})", ps);
        }
        DoneCount(rows.Count, CmdSelect, inProc);
    }

    // ---------------- INSERT ----------------
    (string Sql, string Name, List<ColInfo> Cols, bool Temp) Target(string[] parts, string verb)
    {
        var name = parts[^1];
        if (name.StartsWith("#"))
        {
            var tc = Catalog.TableColumns(name, true) ?? throw new SqlError(208, $"Invalid object name '{name}'.");
            return ("temp." + Emitter.Q(name), name, tc, true);
        }
        var o = Catalog.Object(name);
        if (o == null) throw new SqlError(208, $"Invalid object name '{string.Join(".", parts)}'.");
        if (o.Kind != "U") throw new SqlError(4405, $"View or function '{o.Name}' is not updatable because the modification affects multiple base tables.");
        return (Emitter.Q(o.Name), o.Name, Catalog.Columns(o.Name), false);
    }

    void ExecInsert(InsertStmt s, Frame f, bool inProc)
    {
        var (tsql, tname, cols, temp) = Target(s.Table, "INSERT");
        List<ColInfo> target;
        if (s.Columns != null)
        {
            target = new List<ColInfo>();
            foreach (var cn in s.Columns)
            {
                var c = cols.FirstOrDefault(x => x.Name.Equals(cn, StringComparison.OrdinalIgnoreCase)) ?? throw new SqlError(207, $"Invalid column name '{cn}'.");
                if (target.Contains(c)) throw new SqlError(264, $"The column name '{c.Name}' is specified more than once in the SET clause or column list of an INSERT. A column cannot be assigned more than one value in the same clause.", 16);
                if (c.Computed) throw new SqlError(271, $"The column \"{c.Name}\" cannot be modified because it is either a computed column or is the result of a UNION operator.");
                target.Add(c);
            }
        }
        else target = cols.Where(c => !c.Identity && !c.Computed).ToList();
        bool identInsert = _identityInsert.TryGetValue(tname, out var ii) && ii;
        var identCol = cols.FirstOrDefault(c => c.Identity);
        if (identCol != null && target.Contains(identCol) && !identInsert)
            throw new SqlError(544, $"Cannot insert explicit value for identity column in table '{tname}' when IDENTITY_INSERT is set to OFF.");
        if (identCol != null && identInsert && !target.Contains(identCol) && !s.DefaultValues)
            throw new SqlError(545, $"Explicit value must be specified for identity column in table '{tname}' either when IDENTITY_INSERT is set to ON or when a replication user is inserting into a NOT FOR REPLICATION identity column.");
        var colList = "(" + string.Join(", ", target.Select(c => Emitter.Q(c.Name))) + ")";
        long total = 0;
        object lastId = null;
        if (s.Values != null)
        {
            foreach (var row in s.Values)
            {
                if (row.Count > target.Count) throw new SqlError(110, "There are fewer columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.", 15);
                if (row.Count < target.Count) throw new SqlError(109, "There are more columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.", 15);
                var em = new Emitter(this, f);
                var prefix = em.Ctes(s.Ctes, null);
                var names = new List<string>(); var vals = new List<string>();
                for (int i = 0; i < row.Count; i++)
                {
                    if (row[i] is FuncCall { Name: "__default" }) continue;
                    names.Add(Emitter.Q(target[i].Name));
                    vals.Add(WriteExpr(em.Expr(row[i], new Scope()), target[i]));
                }
                var sql = names.Count == 0
                    ? $"{prefix}INSERT INTO {tsql} DEFAULT VALUES"
                    : $"{prefix}INSERT INTO {tsql} ({string.Join(", ", names)}) VALUES ({string.Join(", ", vals)})";
                total += NonQuery(sql, em.Params);
                if (identCol != null) lastId = Scalar("SELECT last_insert_rowid()", null);
            }
        }
        else if (s.Select != null)
        {
            var em = new Emitter(this, f);
            var prefix = em.Ctes(s.Ctes, null);
            var inner = em.Query(s.Select, null);
            int n;
            using (var probe = Cmd("SELECT * FROM (" + inner + ") LIMIT 0", em.Params))
            using (var pr = probe.ExecuteReader()) n = pr.FieldCount;
            if (n != target.Count) throw new SqlError(120, "The select list for the INSERT statement contains " + (n < target.Count ? "fewer" : "more") + " items than the insert list. The number of SELECT values must match the number of INSERT columns.", 15);
            var srcCols = string.Join(", ", Enumerable.Range(0, n).Select(i => "c" + i));
            var with = prefix.Length == 0 ? "WITH " : prefix.TrimEnd() + ", ";
            var sel = string.Join(", ", target.Select((c, i) => WriteExpr("\"__src\".c" + i, c)));
            var sql = $"{with}\"__src\"({srcCols}) AS ({inner}) INSERT INTO {tsql} {colList} SELECT {sel} FROM \"__src\" WHERE 1";
            total = NonQuery(sql, em.Params);
            if (identCol != null && total > 0) lastId = Scalar("SELECT last_insert_rowid()", null);
        }
        else if (s.Exec != null)
        {
            var cap = new CaptureSink();
            var saved = Sink;
            Sink = cap;
            try { ExecProcStmt(s.Exec, f); }
            finally { Sink = saved; }
            foreach (var (rcols, rows) in cap.Sets)
            {
                if (rcols.Count != target.Count) throw new SqlError(213, "Column name or number of supplied values does not match table definition.");
                foreach (var row in rows)
                {
                    var ps = new Dictionary<string, object>();
                    for (int i = 0; i < row.Length; i++) ps["@c" + i] = Conv.To(Conv.FromClr(row[i]), target[i].Type, true);
                    total += NonQuery($"INSERT INTO {tsql} {colList} VALUES ({string.Join(", ", Enumerable.Range(0, row.Length).Select(i => "@c" + i))})", ps);
                    if (identCol != null) lastId = Scalar("SELECT last_insert_rowid()", null);
                }
            }
        }
        else
        {
            total = NonQuery($"INSERT INTO {tsql} DEFAULT VALUES", null);
            if (identCol != null) lastId = Scalar("SELECT last_insert_rowid()", null);
        }
        if (identCol != null && total > 0 && lastId != null)
        {
            f.LastIdentity = lastId;
            LastIdentityAny = lastId;
        }
        DoneCount(total, CmdInsert, inProc);
    }

    static string WriteExpr(string sql, ColInfo c) =>
        c.Type == null ? sql : "__w(" + sql + ", " + Emitter.Literal(c.Identity ? "bigint" : c.Type.ToString()) + ")";

    // ---------------- UPDATE / DELETE ----------------
    /// <summary>For UPDATE/DELETE ... FROM: the FROM entry that is the target (by alias or by name).</summary>
    static NamedTable FindInstance(IEnumerable<TableRef> from, string target)
    {
        foreach (var t in from)
        {
            switch (t)
            {
                case NamedTable nt:
                    if (nt.Alias != null ? nt.Alias.Equals(target, StringComparison.OrdinalIgnoreCase) : nt.Name.Equals(target, StringComparison.OrdinalIgnoreCase))
                        return nt;
                    break;
                case JoinRef j:
                    var x = FindInstance(new[] { j.L, j.R }, target);
                    if (x != null) return x;
                    break;
            }
        }
        return null;
    }

    void ExecUpdate(UpdateStmt s, Frame f, bool inProc)
    {
        var em = new Emitter(this, f);
        var prefix = em.Ctes(s.Ctes, null);
        NamedTable inst = null;
        string[] tableParts = s.Target;
        if (s.From.Count > 0)
        {
            inst = FindInstance(s.From, s.Target[^1]);
            if (inst == null) throw new SqlError(4104, $"The multi-part identifier \"{string.Join(".", s.Target)}\" could not be bound. (UPDATE ... FROM needs the target in its FROM list on this server.)");
            tableParts = inst.Parts;
        }
        var (tsql, tname, cols, temp) = Target(tableParts, "UPDATE");
        var sets = new StringBuilder();
        long total;
        if (s.From.Count == 0)
        {
            var scope = new Scope();
            scope.Sources.Add(new Source { Name = tname, Columns = cols });
            foreach (var (tgt, op, val) in s.Sets)
            {
                var c = SetColumn(tgt, cols);
                Expr v = op == "=" ? val : new Bin { Op = op.Substring(0, 1), L = new ColRef { Parts = new[] { c.Name } }, R = val };
                if (sets.Length > 0) sets.Append(", ");
                sets.Append(Emitter.Q(c.Name)).Append(" = ").Append(v is FuncCall { Name: "__default" } ? DefaultOf(tname, c) : WriteExpr(em.Expr(v, scope), c));
            }
            var where = s.Where != null ? em.Expr(s.Where, scope) : null;
            string sql;
            if (s.Top != null)
                sql = $"{prefix}UPDATE {tsql} SET {sets} WHERE rowid IN (SELECT rowid FROM {tsql}{(where != null ? " WHERE " + where : "")} LIMIT {em.Expr(s.Top, scope)})";
            else
                sql = $"{prefix}UPDATE {tsql} SET {sets}{(where != null ? " WHERE " + where : "")}";
            total = NonQuery(sql, em.Params);
        }
        else
        {
            // UPDATE T AS __tgt SET c = (SELECT expr FROM <from> WHERE <where> AND inst.rowid = __tgt.rowid)
            //                   WHERE __tgt.rowid IN (SELECT inst.rowid FROM <from> WHERE <where>)
            var instRef = Emitter.Q(inst.Alias ?? inst.Name);
            string FromWhere(out Scope sc)
            {
                sc = new Scope();
                var fsb = new StringBuilder(" FROM ");
                for (int i = 0; i < s.From.Count; i++) { if (i > 0) fsb.Append(", "); fsb.Append(em.TableRef(s.From[i], sc)); }
                return fsb.ToString();
            }
            foreach (var (tgt, op, val) in s.Sets)
            {
                var c = SetColumn(tgt, cols);
                Expr v = op == "=" ? val : new Bin { Op = op.Substring(0, 1), L = new ColRef { Parts = new[] { inst.Alias ?? inst.Name, c.Name } }, R = val };
                var from = FromWhere(out var sc);
                var w = s.Where != null ? "(" + em.Expr(s.Where, sc) + ") AND " : "";
                if (sets.Length > 0) sets.Append(", ");
                sets.Append(Emitter.Q(c.Name)).Append(" = ").Append(WriteExpr("(SELECT " + em.Expr(v, sc) + from + " WHERE " + w + instRef + ".rowid = \"__tgt\".rowid LIMIT 1)", c));
            }
            var from2 = FromWhere(out var sc2);
            var w2 = s.Where != null ? " WHERE " + em.Expr(s.Where, sc2) : "";
            var top = s.Top != null ? " LIMIT " + em.Expr(s.Top, sc2) : "";
            var sql = $"{prefix}UPDATE {tsql} AS \"__tgt\" SET {sets} WHERE \"__tgt\".rowid IN (SELECT {instRef}.rowid{from2}{w2}{top})";
            total = NonQuery(sql, em.Params);
        }
        DoneCount(total, CmdUpdate, inProc);
    }

    ColInfo SetColumn(Expr tgt, List<ColInfo> cols)
    {
        if (tgt is not ColRef cr) throw new SqlError(102, "Assigning variables in an UPDATE statement is not supported by this server.", 15);
        var c = cols.FirstOrDefault(x => x.Name.Equals(cr.Name, StringComparison.OrdinalIgnoreCase)) ?? throw new SqlError(207, $"Invalid column name '{cr.Name}'.");
        if (c.Identity) throw new SqlError(8102, $"Cannot update identity column '{c.Name}'.");
        if (c.Computed) throw new SqlError(271, $"The column \"{c.Name}\" cannot be modified because it is either a computed column or is the result of a UNION operator.");
        return c;
    }

    string DefaultOf(string table, ColInfo c)
    {
        using var cmd = Conn.CreateCommand();
        cmd.CommandText = "SELECT dflt_value FROM pragma_table_info(" + Emitter.Literal(table) + ") WHERE name = " + Emitter.Literal(c.Name);
        var d = cmd.ExecuteScalar();
        return d is string s ? "(" + s + ")" : "NULL";
    }

    void ExecDelete(DeleteStmt s, Frame f, bool inProc)
    {
        var em = new Emitter(this, f);
        var prefix = em.Ctes(s.Ctes, null);
        string sql;
        if (s.From.Count == 0)
        {
            var (tsql, tname, cols, _) = Target(s.Target, "DELETE");
            var scope = new Scope();
            scope.Sources.Add(new Source { Name = tname, Columns = cols });
            var where = s.Where != null ? em.Expr(s.Where, scope) : null;
            sql = s.Top != null
                ? $"{prefix}DELETE FROM {tsql} WHERE rowid IN (SELECT rowid FROM {tsql}{(where != null ? " WHERE " + where : "")} LIMIT {em.Expr(s.Top, scope)})"
                : $"{prefix}DELETE FROM {tsql}{(where != null ? " WHERE " + where : "")}";
        }
        else
        {
            var inst = FindInstance(s.From, s.Target[^1]);
            if (inst == null) throw new SqlError(4104, $"The multi-part identifier \"{string.Join(".", s.Target)}\" could not be bound.");
            var (tsql, _, _, _) = Target(inst.Parts, "DELETE");
            var sc = new Scope();
            var fsb = new StringBuilder();
            for (int i = 0; i < s.From.Count; i++) { if (i > 0) fsb.Append(", "); fsb.Append(em.TableRef(s.From[i], sc)); }
            var where = s.Where != null ? " WHERE " + em.Expr(s.Where, sc) : "";
            var top = s.Top != null ? " LIMIT " + em.Expr(s.Top, sc) : "";
            sql = $"{prefix}DELETE FROM {tsql} WHERE rowid IN (SELECT {Emitter.Q(inst.Alias ?? inst.Name)}.rowid FROM {fsb}{where}{top})";
        }
        var total = NonQuery(sql, em.Params);
        DoneCount(total, CmdDelete, inProc);
    }
}
