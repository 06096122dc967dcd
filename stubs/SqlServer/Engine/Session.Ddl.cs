// Stands in for Microsoft SQL Server (not available on this machine): CREATE / ALTER / DROP of tables, views,
// procedures and indexes, BACKUP and RESTORE. Tables become SQLite tables whose column declarations keep the T-SQL
// type (decimal/money get a "_FLOAT" suffix so SQLite stores them as REAL); an IDENTITY column becomes
// INTEGER PRIMARY KEY AUTOINCREMENT with its declared type kept in __tsql_identity.
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Engine;

public sealed partial class Session
{
    static string SqliteDecl(TypeSpec t)
    {
        switch (t.Name)
        {
            case "decimal": case "numeric": return $"{t.Name.ToUpperInvariant()}_FLOAT({t.Precision},{t.Scale})";
            case "money": case "smallmoney": return t.Name.ToUpperInvariant() + "_FLOAT";
        }
        // SQLite takes only numbers in a type's parentheses: (max) is kept as (2147483647)
        return t.ToString().ToUpperInvariant().Replace("(MAX)", "(2147483647)");
    }

    string DefaultSql(Expr e, TypeSpec t)
    {
        // SQLite wants a constant: literals are converted to the column type now, getdate() becomes SQLite's clock
        switch (e)
        {
            case Lit l: return "(" + Emitter.Literal(t != null ? Conv.To(l.V, t) : l.V) + ")";
            case FuncCall { Name: "getdate" or "sysdatetime" or "current_timestamp" }: return "(strftime('%Y-%m-%d %H:%M:%f','now','localtime'))";
            case FuncCall { Name: "getutcdate" or "sysutcdatetime" }: return "(strftime('%Y-%m-%d %H:%M:%f','now'))";
            case FuncCall { Name: "newid" }: return "(upper(hex(randomblob(4)) || '-' || hex(randomblob(2)) || '-' || hex(randomblob(2)) || '-' || hex(randomblob(2)) || '-' || hex(randomblob(6))))";
        }
        var em = new Emitter(this, new Frame(null)) { Inline = true };
        return "(" + em.Expr(e, new Scope()) + ")";
    }

    string ColumnSql(ColumnDef c, bool identityPk, bool inlinePk)
    {
        var sb = new StringBuilder("  ").Append(Emitter.Q(c.Name)).Append(' ');
        if (c.Computed != null)
        {
            var em = new Emitter(this, new Frame(null)) { Inline = true };
            sb.Append("GENERATED ALWAYS AS (").Append(em.Expr(c.Computed, new Scope())).Append(") VIRTUAL");
            return sb.ToString();
        }
        if (identityPk) return sb.Append("INTEGER PRIMARY KEY AUTOINCREMENT").ToString();
        sb.Append(SqliteDecl(c.Type));
        if (c.Type.IsString) sb.Append(" COLLATE NOCASE");
        if (c.Nullable == false || c.PrimaryKey && inlinePk) sb.Append(" NOT NULL");
        if (c.PrimaryKey && inlinePk) sb.Append(" PRIMARY KEY");
        else if (c.PrimaryKey || c.Unique) sb.Append(" UNIQUE");
        if (c.Check != null)
        {
            var em = new Emitter(this, new Frame(null)) { Inline = true };
            sb.Append(" CHECK (").Append(em.Expr(c.Check, new Scope())).Append(')');
        }
        if (c.References is var (rt, rc, od, ou))
        {
            sb.Append(" REFERENCES ").Append(Emitter.Q(rt[^1]));
            if (rc.Count > 0) sb.Append('(').Append(string.Join(",", rc.Select(Emitter.Q))).Append(')');
            if (od != null) sb.Append(" ON DELETE ").Append(od);
            if (ou != null) sb.Append(" ON UPDATE ").Append(ou);
        }
        if (c.Default != null) sb.Append(" DEFAULT ").Append(DefaultSql(c.Default, c.Type));
        return sb.ToString();
    }

    string ConstraintSql(TableConstraint tc, string identCol)
    {
        var sb = new StringBuilder("  ");
        if (tc.Name != null) sb.Append("CONSTRAINT ").Append(Emitter.Q(tc.Name)).Append(' ');
        switch (tc.Kind)
        {
            case "PRIMARY KEY":
            case "UNIQUE":
                // an identity column is already the SQLite primary key: another key becomes UNIQUE
                sb.Append(tc.Kind == "PRIMARY KEY" && identCol == null ? "PRIMARY KEY" : "UNIQUE");
                sb.Append(" (").Append(string.Join(", ", tc.Columns.Select(Emitter.Q))).Append(')');
                break;
            case "FOREIGN KEY":
                sb.Append("FOREIGN KEY (").Append(string.Join(", ", tc.Columns.Select(Emitter.Q))).Append(") REFERENCES ").Append(Emitter.Q(tc.RefTable[^1]));
                if (tc.RefColumns.Count > 0) sb.Append(" (").Append(string.Join(", ", tc.RefColumns.Select(Emitter.Q))).Append(')');
                if (tc.OnDelete != null) sb.Append(" ON DELETE ").Append(tc.OnDelete);
                if (tc.OnUpdate != null) sb.Append(" ON UPDATE ").Append(tc.OnUpdate);
                break;
            case "CHECK":
                {
                    var em = new Emitter(this, new Frame(null)) { Inline = true };
                    sb.Append("CHECK (").Append(em.Expr(tc.Check, new Scope())).Append(')');
                    break;
                }
            default: return null;
        }
        return sb.ToString();
    }

    void CreateTable(CreateTableStmt s, Frame f)
    {
        var name = s.Name[^1];
        bool temp = name.StartsWith("#");
        if (temp ? Catalog.TableColumns(name, true) != null : Catalog.Object(name) != null)
            throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
        if (s.Columns.Count(c => c.Identity) > 1)
            throw new SqlError(2744, $"Multiple identity columns specified for table '{name}'. Only one identity column per table is allowed.");
        var dup = s.Columns.GroupBy(c => c.Name, StringComparer.OrdinalIgnoreCase).FirstOrDefault(g => g.Count() > 1);
        if (dup != null) throw new SqlError(2705, $"Column names in each table must be unique. Column name '{dup.Key}' in table '{name}' is specified more than once.");
        var ident = s.Columns.FirstOrDefault(c => c.Identity);
        if (ident != null && !ident.Type.IsInteger && ident.Type.Name is not ("decimal" or "numeric"))
            throw new SqlError(2749, $"Identity column '{ident.Name}' must be of data type int, bigint, smallint, tinyint, or decimal or numeric with a scale of 0, and constrained to be nonnullable.");
        foreach (var tc in s.Constraints.Where(t => t.Kind is "PRIMARY KEY" or "UNIQUE"))
            foreach (var cn in tc.Columns)
                if (!s.Columns.Any(c => c.Name.Equals(cn, StringComparison.OrdinalIgnoreCase)))
                    throw new SqlError(1911, $"Column name '{cn}' does not exist in the target table or view.");
        int pkCount = s.Columns.Count(c => c.PrimaryKey) + s.Constraints.Count(t => t.Kind == "PRIMARY KEY");
        if (pkCount > 1) throw new SqlError(8110, $"Cannot add multiple PRIMARY KEY constraints to table '{name}'.");
        var lines = new List<string>();
        foreach (var c in s.Columns)
            lines.Add(ColumnSql(c, c == ident, ident == null));
        foreach (var tc in s.Constraints)
        {
            var l = ConstraintSql(tc, ident?.Name);
            if (l != null) lines.Add(l);
        }
        var sql = "CREATE " + (temp ? "TEMP " : "") + "TABLE " + Emitter.Q(name) + " (\n" + string.Join(",\n", lines) + "\n)";
        Raw(sql);
        if (!temp)
        {
            Catalog.Register(name, "U", null);
            if (ident != null)
            {
                Server.Exec(Conn, "INSERT OR REPLACE INTO __tsql_identity(tbl, col, type, seed, incr) VALUES(@t, @c, @y, @s, @i)",
                    ("@t", name), ("@c", ident.Name), ("@y", ident.Type.ToString()), ("@s", ident.Seed), ("@i", ident.Increment));
                ReseedIdentity(name);
            }
        }
        else if (ident != null)
        {
            Raw("CREATE TABLE IF NOT EXISTS temp.__tsql_temp_identity(tbl TEXT COLLATE NOCASE PRIMARY KEY, col TEXT, type TEXT)");
            Server.Exec(Conn, "INSERT OR REPLACE INTO temp.__tsql_temp_identity(tbl, col, type) VALUES(@t, @c, @y)", ("@t", name), ("@c", ident.Name), ("@y", ident.Type.ToString()));
        }
        Catalog.Invalidate();
    }

    void ReseedIdentity(string table)
    {
        var seed = Server.Scalar(Conn, "SELECT seed FROM __tsql_identity WHERE tbl = @t", ("@t", table));
        if (seed is long s && s != 1)
        {
            Raw("INSERT INTO sqlite_sequence(name, seq) SELECT " + Emitter.Literal(table) + ", 0 WHERE NOT EXISTS (SELECT 1 FROM sqlite_sequence WHERE name = " + Emitter.Literal(table) + ")");
            Server.Exec(Conn, "UPDATE sqlite_sequence SET seq = @s WHERE name = @t", ("@s", s - 1), ("@t", table));
        }
    }

    void CreateView(CreateViewStmt s, Frame f)
    {
        var name = s.Name[^1];
        var existing = Catalog.Object(name);
        if (existing != null)
        {
            if (!s.OrAlter || existing.Kind != "V") throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
            Raw("DROP VIEW " + Emitter.Q(existing.Name));
        }
        var em = new Emitter(this, new Frame(null)) { Inline = true };
        var q = em.Query(s.Q, null);
        var cols = s.ColumnNames != null ? "(" + string.Join(", ", s.ColumnNames.Select(Emitter.Q)) + ")" : "";
        Raw("CREATE VIEW " + Emitter.Q(name) + cols + " AS " + q);
        Catalog.Register(name, "V", s.Text);
        Catalog.Invalidate();
    }

    void CreateProc(CreateProcStmt s)
    {
        var name = s.Name[^1];
        var existing = Catalog.Object(name);
        if (existing != null && !(s.OrAlter && existing.Kind == "P"))
            throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
        Catalog.Register(name, "P", s.Text);
    }

    static string IndexName(string table, string index) => table + "__" + index;

    void CreateIndex(CreateIndexStmt s)
    {
        var (tsql, tname, cols, temp) = Target(s.Table, "CREATE INDEX");
        foreach (var c in s.Columns)
            if (!cols.Any(x => x.Name.Equals(c, StringComparison.OrdinalIgnoreCase)))
                throw new SqlError(1911, $"Column name '{c}' does not exist in the target table or view.");
        var iname = Emitter.Q(IndexName(tname, s.Name));
        if (Server.Scalar(Conn, "SELECT count(*) FROM sqlite_master WHERE type = 'index' AND name = @n COLLATE NOCASE", ("@n", IndexName(tname, s.Name))) is long n && n > 0)
            throw new SqlError(1913, $"The operation failed because an index or statistics with name '{s.Name}' already exists on table '{tname}'.");
        Raw("CREATE " + (s.Unique ? "UNIQUE " : "") + "INDEX " + (temp ? "temp." : "") + iname + " ON " + Emitter.Q(tname) + " (" + string.Join(", ", s.Columns.Select(Emitter.Q)) + ")");
    }

    void Drop(DropStmt s)
    {
        foreach (var parts in s.Names)
        {
            var name = parts[^1];
            if (s.Kind == "INDEX")
            {
                string table = s.OnTable?[^1] ?? (parts.Length >= 2 ? parts[^2] : null);
                var iname = table != null ? IndexName(table, name) : name;
                if (Server.Scalar(Conn, "SELECT count(*) FROM sqlite_master WHERE type = 'index' AND name = @n COLLATE NOCASE", ("@n", iname)) is long n && n > 0)
                    Raw("DROP INDEX " + Emitter.Q(iname));
                else if (!s.IfExists) throw new SqlError(3701, $"Cannot drop the index '{(table != null ? table + "." : "")}{name}', because it does not exist or you do not have permission.");
                continue;
            }
            if (s.Kind == "TABLE" && name.StartsWith("#"))
            {
                if (Catalog.TableColumns(name, true) == null)
                {
                    if (s.IfExists) continue;
                    throw new SqlError(3701, $"Cannot drop the table '{name}', because it does not exist or you do not have permission.");
                }
                Raw("DROP TABLE temp." + Emitter.Q(name));
                continue;
            }
            var o = Catalog.Object(name);
            var want = s.Kind switch { "TABLE" => "U", "VIEW" => "V", "PROCEDURE" => "P", _ => "FN" };
            if (o == null || o.Kind != want)
            {
                if (s.IfExists) continue;
                throw new SqlError(3701, $"Cannot drop the {s.Kind.ToLowerInvariant()} '{name}', because it does not exist or you do not have permission.");
            }
            if (o.Kind == "U") Raw("DROP TABLE " + Emitter.Q(o.Name));
            else if (o.Kind == "V") Raw("DROP VIEW " + Emitter.Q(o.Name));
            Catalog.Unregister(o.Name);
        }
        Catalog.Invalidate();
    }

    // ---------------- ALTER TABLE ----------------
    void AlterTable(AlterTableStmt s, Frame f)
    {
        var (tsql, tname, cols, temp) = Target(s.Table, "ALTER TABLE");
        switch (s.Action)
        {
            case "NOOP": return;
            case "ADD":
                foreach (var c in s.AddColumns)
                {
                    if (cols.Any(x => x.Name.Equals(c.Name, StringComparison.OrdinalIgnoreCase)))
                        throw new SqlError(2705, $"Column names in each table must be unique. Column name '{c.Name}' in table '{tname}' is specified more than once.");
                    if (c.Identity) throw new SqlError(2744, $"Adding an identity column to table '{tname}' is not supported by this server.");
                    if (c.PrimaryKey || c.Unique)
                    {
                        var plain = ColumnSql(new ColumnDef { Name = c.Name, Type = c.Type, Nullable = c.Nullable, Default = c.Default, Check = c.Check, References = c.References }, false, false);
                        Raw("ALTER TABLE " + tsql + " ADD COLUMN " + plain.Trim());
                        Raw("CREATE UNIQUE INDEX " + Emitter.Q(IndexName(tname, "UQ_" + c.Name)) + " ON " + Emitter.Q(tname) + " (" + Emitter.Q(c.Name) + ")");
                    }
                    else
                    {
                        if (c.Nullable == false && c.Default == null && Convert.ToInt64(Scalar("SELECT count(*) FROM " + tsql, null)) > 0)
                            throw new SqlError(4901, $"ALTER TABLE only allows columns to be added that can contain nulls, or have a DEFAULT definition specified, or the column being added is an identity or timestamp column, or alternatively if none of the previous conditions are satisfied the table must be empty to allow addition of this column. Column '{c.Name}' cannot be added to non-empty table '{tname}' because it does not satisfy these conditions.");
                        var def = c.Nullable == false && c.Default == null ? new ColumnDef { Name = c.Name, Type = c.Type, Nullable = false, Default = new Lit { V = c.Type.IsString ? "" : 0L }, Check = c.Check, References = c.References, Computed = c.Computed } : c;
                        Raw("ALTER TABLE " + tsql + " ADD COLUMN " + ColumnSql(def, false, false).Trim());
                    }
                }
                foreach (var tc in s.AddConstraints) AddConstraint(tname, tsql, tc, cols);
                break;
            case "DROP COLUMN":
                foreach (var n in s.DropNames)
                {
                    var c = cols.FirstOrDefault(x => x.Name.Equals(n, StringComparison.OrdinalIgnoreCase)) ?? throw new SqlError(4924, $"ALTER TABLE DROP COLUMN failed because column '{n}' does not exist in table '{tname}'.");
                    RebuildTable(tname, lines => lines.Where(l => !IsColumnLine(l, c.Name)).ToList());
                }
                break;
            case "DROP CONSTRAINT":
                foreach (var n in s.DropNames)
                {
                    bool found = false;
                    RebuildTable(tname, lines => lines.Where(l => !(l.TrimStart().StartsWith("CONSTRAINT " + Emitter.Q(n) + " ", StringComparison.OrdinalIgnoreCase) && (found = true))).Select(l =>
                    {
                        var m = Regex.Match(l, " CONSTRAINT " + Regex.Escape(Emitter.Q(n)) + " DEFAULT .*$", RegexOptions.IgnoreCase);
                        if (m.Success) { found = true; return l.Substring(0, m.Index); }
                        return l;
                    }).ToList());
                    if (!found) throw new SqlError(3728, $"'{n}' is not a constraint.");
                }
                break;
            case "ALTER COLUMN":
                {
                    var c = s.AlterColumn;
                    var old = cols.FirstOrDefault(x => x.Name.Equals(c.Name, StringComparison.OrdinalIgnoreCase)) ?? throw new SqlError(4924, $"ALTER TABLE ALTER COLUMN failed because column '{c.Name}' does not exist in table '{tname}'.");
                    if (old.Identity) throw new SqlError(4928, $"Cannot alter column '{c.Name}' because it is 'IDENTITY'.");
                    RebuildTable(tname, lines => lines.Select(l =>
                    {
                        if (!IsColumnLine(l, old.Name)) return l;
                        var rest = "";
                        foreach (var key in new[] { " PRIMARY KEY", " UNIQUE", " CHECK (", " REFERENCES ", " CONSTRAINT ", " DEFAULT " })
                        {
                            var i = l.IndexOf(key, StringComparison.Ordinal);
                            if (i >= 0) { rest = l.Substring(i); break; }
                        }
                        var head = ColumnSql(new ColumnDef { Name = old.Name, Type = c.Type, Nullable = c.Nullable }, false, false);
                        return head + rest;
                    }).ToList(), (old.Name, c.Type));
                    break;
                }
        }
        Catalog.Invalidate();
    }

    void AddConstraint(string tname, string tsql, TableConstraint tc, List<ColInfo> cols)
    {
        switch (tc.Kind)
        {
            case "PRIMARY KEY":
            case "UNIQUE":
                {
                    if (tc.Kind == "PRIMARY KEY" && tc.Columns.Count == 1 && cols.Any(c => c.Identity && c.Name.Equals(tc.Columns[0], StringComparison.OrdinalIgnoreCase)))
                        return; // the identity column already is the key
                    var ix = tc.Name ?? (tc.Kind == "PRIMARY KEY" ? "PK_" : "UQ_") + string.Join("_", tc.Columns);
                    Raw("CREATE UNIQUE INDEX " + Emitter.Q(IndexName(tname, ix)) + " ON " + Emitter.Q(tname) + " (" + string.Join(", ", tc.Columns.Select(Emitter.Q)) + ")");
                    return;
                }
            case "DEFAULT":
                {
                    var c = cols.FirstOrDefault(x => x.Name.Equals(tc.ForColumn, StringComparison.OrdinalIgnoreCase)) ?? throw new SqlError(1752, $"Column '{tc.ForColumn}' in table '{tname}' is invalid for creating a default constraint.");
                    var def = (tc.Name != null ? " CONSTRAINT " + Emitter.Q(tc.Name) : "") + " DEFAULT " + DefaultSql(tc.Default, c.Type);
                    RebuildTable(tname, lines => lines.Select(l =>
                    {
                        if (!IsColumnLine(l, c.Name)) return l;
                        if (l.Contains(" DEFAULT ")) throw new SqlError(1781, $"Column already has a DEFAULT bound to it.");
                        return l + def;
                    }).ToList());
                    return;
                }
            default:
                {
                    var line = ConstraintSql(tc, null);
                    RebuildTable(tname, lines => { lines.Add(line); return lines; });
                    return;
                }
        }
    }

    static List<string> SplitTopLevel(string body)
    {
        var list = new List<string>();
        int depth = 0, start = 0;
        bool inStr = false, inId = false;
        for (int i = 0; i < body.Length; i++)
        {
            var ch = body[i];
            if (inStr) { if (ch == '\'') inStr = false; continue; }
            if (inId) { if (ch == '"') inId = false; continue; }
            if (ch == '\'') inStr = true;
            else if (ch == '"') inId = true;
            else if (ch == '(') depth++;
            else if (ch == ')') depth--;
            else if (ch == ',' && depth == 0) { list.Add(body.Substring(start, i - start)); start = i + 1; }
        }
        list.Add(body.Substring(start));
        return list;
    }

    static bool IsColumnLine(string line, string col) =>
        line.StartsWith("  " + Emitter.Q(col) + " ", StringComparison.OrdinalIgnoreCase);

    /// <summary>Re-creates a table from its (edited) definition lines and copies the rows across.</summary>
    void RebuildTable(string table, Func<List<string>, List<string>> edit, (string Col, TypeSpec Type)? convert = null)
    {
        var sql = (string)Server.Scalar(Conn, "SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @n COLLATE NOCASE", ("@n", table));
        int open = sql.IndexOf('(', sql.IndexOf(Emitter.Q(table), StringComparison.OrdinalIgnoreCase) is var at && at >= 0 ? at + Emitter.Q(table).Length : 0);
        int close = sql.LastIndexOf(')');
        if (open < 0 || close < open) throw new SqlError(4902, $"Table '{table}' cannot be altered this way by this server.");
        var body = sql.Substring(open + 1, close - open - 1);
        // one definition per line, columns before table constraints (SQLite's own ADD COLUMN appends at the end)
        var parts = SplitTopLevel(body).Select(x => "  " + x.Trim()).Where(x => x.Trim().Length > 0).ToList();
        bool IsConstraint(string l) { var t = l.TrimStart(); return t.StartsWith("CONSTRAINT ") || t.StartsWith("PRIMARY KEY") || t.StartsWith("UNIQUE") || t.StartsWith("FOREIGN KEY") || t.StartsWith("CHECK"); }
        var lines = parts.Where(l => !IsConstraint(l)).Concat(parts.Where(IsConstraint)).ToList();
        lines = edit(lines);
        var tmp = "__rebuild_" + table;
        var newSql = "CREATE TABLE " + Emitter.Q(tmp) + " (\n" + string.Join(",\n", lines) + "\n)";
        var oldCols = new List<string>();
        using (var cmd = Conn.CreateCommand())
        {
            cmd.CommandText = "PRAGMA table_info(" + Emitter.Q(table) + ")";
            using var r = cmd.ExecuteReader();
            while (r.Read()) oldCols.Add(r.GetString(1));
        }
        var indexes = new List<string>();
        using (var cmd = Conn.CreateCommand())
        {
            cmd.CommandText = "SELECT sql FROM sqlite_master WHERE type = 'index' AND tbl_name = " + Emitter.Literal(table) + " AND sql IS NOT NULL";
            using var r = cmd.ExecuteReader();
            while (r.Read()) indexes.Add(r.GetString(0));
        }
        bool ownTran = TranCount == 0;
        if (ownTran) Raw("PRAGMA foreign_keys=OFF");
        Raw("PRAGMA legacy_alter_table=ON");
        try
        {
            if (ownTran) Raw("BEGIN");
            Raw(newSql);
            var newCols = new List<string>();
            using (var cmd = Conn.CreateCommand())
            {
                cmd.CommandText = "PRAGMA table_info(" + Emitter.Q(tmp) + ")";
                using var r = cmd.ExecuteReader();
                while (r.Read()) newCols.Add(r.GetString(1));
            }
            var common = oldCols.Where(c => newCols.Contains(c, StringComparer.OrdinalIgnoreCase)).ToList();
            var sel = common.Select(c => convert != null && c.Equals(convert.Value.Col, StringComparison.OrdinalIgnoreCase)
                ? "__w(" + Emitter.Q(c) + ", " + Emitter.Literal(convert.Value.Type.ToString()) + ")" : Emitter.Q(c));
            Raw("INSERT INTO " + Emitter.Q(tmp) + " (" + string.Join(", ", common.Select(Emitter.Q)) + ") SELECT " + string.Join(", ", sel) + " FROM " + Emitter.Q(table));
            Raw("DROP TABLE " + Emitter.Q(table));
            Raw("ALTER TABLE " + Emitter.Q(tmp) + " RENAME TO " + Emitter.Q(table));
            foreach (var ix in indexes)
            {
                try { Raw(ix); } catch (SqliteException) { }
            }
            if (ownTran) Raw("COMMIT");
        }
        catch
        {
            if (ownTran && SqliteInTransaction) Raw("ROLLBACK");
            throw;
        }
        finally
        {
            Raw("PRAGMA legacy_alter_table=OFF");
            if (ownTran) Raw("PRAGMA foreign_keys=ON");
        }
    }

    // ---------------- BACKUP / RESTORE ----------------
    string NameOrVar(string text, Frame f)
    {
        if (text.StartsWith("@")) return f.TryGet(text.ToLowerInvariant(), out var v) ? Convert.ToString(v.Value) : throw new SqlError(137, $"Must declare the scalar variable \"{text}\".", 15);
        return text;
    }

    void Backup(BackupStmt s, Frame f)
    {
        var dbName = NameOrVar(s.Db, f);
        var disk = Convert.ToString(EvalScalar(s.Disk, f));
        var db = Server.FindDb(dbName) ?? throw new SqlError(911, $"Database '{dbName}' does not exist. Make sure that the name is entered correctly.");
        if (db.Name.Equals(DatabaseName, StringComparison.OrdinalIgnoreCase)) Server.Backup(Conn, db.Name, disk);
        else
        {
            using var c = Server.OpenFile(db.FileName, true);
            Server.Backup(c, db.Name, disk);
        }
        var pages = new FileInfo(Server.MapPath(disk)).Length / 8192 + 1;
        Sink.Info(4035, $"Processed {pages} pages for database '{db.Name}', file '{db.Name}' on file 1.");
        Sink.Info(3014, $"BACKUP DATABASE successfully processed {pages} pages in 0.010 seconds.");
    }

    void Restore(RestoreStmt s, Frame f, bool inProc)
    {
        var disk = Convert.ToString(EvalScalar(s.Disk, f));
        switch (s.Kind)
        {
            case "FILELISTONLY":
                {
                    var files = Server.FileList(disk);
                    var cols = new List<OutCol>
                    {
                        new() { Name = "LogicalName", Type = TypeSpec.Of("nvarchar", 128) },
                        new() { Name = "PhysicalName", Type = TypeSpec.Of("nvarchar", 260) },
                        new() { Name = "Type", Type = TypeSpec.Of("char", 1) },
                        new() { Name = "FileGroupName", Type = TypeSpec.Of("nvarchar", 128) },
                        new() { Name = "Size", Type = TypeSpec.Of("numeric", -1, 20, 0) },
                        new() { Name = "MaxSize", Type = TypeSpec.Of("numeric", -1, 20, 0) },
                        new() { Name = "FileId", Type = TypeSpec.Of("bigint") },
                    };
                    var size = new FileInfo(Server.MapPath(disk)).Length;
                    var rows = files.Select((x, i) => new object[] { x.Logical, x.Physical, x.Type, x.Type == "D" ? "PRIMARY" : null, (decimal)size, 35184372080640m, (long)(i + 1) }).ToList();
                    Sink.ResultSet(cols, rows);
                    Sink.Done(rows.Count, CmdSelect, inProc);
                    return;
                }
            case "HEADERONLY":
                {
                    var files = Server.FileList(disk);
                    var cols = new List<OutCol>
                    {
                        new() { Name = "BackupName", Type = TypeSpec.Of("nvarchar", 128) },
                        new() { Name = "BackupType", Type = TypeSpec.Of("smallint") },
                        new() { Name = "DatabaseName", Type = TypeSpec.Of("nvarchar", 128) },
                        new() { Name = "BackupStartDate", Type = TypeSpec.Of("datetime") },
                        new() { Name = "BackupFinishDate", Type = TypeSpec.Of("datetime") },
                    };
                    var t = File.GetLastWriteTime(Server.MapPath(disk));
                    var rows = new List<object[]> { new object[] { null, (short)1, files[0].Logical, t, t } };
                    Sink.ResultSet(cols, rows);
                    Sink.Done(rows.Count, CmdSelect, inProc);
                    return;
                }
            case "VERIFYONLY":
                Server.FileList(disk);
                Sink.Info(3262, "The backup set on file 1 is valid.");
                return;
        }
        var name = s.Db;
        if (name.Equals(DatabaseName, StringComparison.OrdinalIgnoreCase))
            throw new SqlError(3102, $"RESTORE cannot process database '{name}' because it is in use by this session. It is recommended that the master database be used when performing this operation.");
        var list = Server.FileList(disk);
        string dataPath = null, logPath = null;
        foreach (var (l, p) in s.Moves)
        {
            var logical = Convert.ToString(EvalScalar(l, f));
            var physical = Convert.ToString(EvalScalar(p, f));
            var entry = list.FirstOrDefault(x => x.Logical.Equals(logical, StringComparison.OrdinalIgnoreCase));
            if (entry.Logical == null)
                throw new SqlError(3234, $"Logical file '{logical}' is not part of database '{name}'. Use RESTORE FILELISTONLY to list the logical file names.");
            if (entry.Type == "D") dataPath = physical; else logPath = physical;
        }
        Server.Restore(name, disk, dataPath, logPath, s.Replace);
        Sink.Info(3014, $"RESTORE DATABASE successfully processed for database '{name}'.");
    }
}
