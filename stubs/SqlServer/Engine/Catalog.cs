// Stands in for Microsoft SQL Server (not available on this machine): what a database holds (tables, views, procedures,
// identity columns, users), read from the SQLite file. Each file carries the T-SQL types in its column declarations and
// these tables of its own: __tsql_objects (every object with its id and T-SQL text), __tsql_identity (identity columns
// and their declared types), __tsql_users (sp_grantdbaccess), __tsql_dbinfo (logical names for RESTORE FILELISTONLY).
using Microsoft.Data.Sqlite;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Engine;

public sealed class ObjInfo
{
    public long Id;
    public string Name;
    public string Kind;   // U table, V view, P procedure, FN function
    public string Text;
}

public sealed class Catalog
{
    readonly Session _s;
    long _version = -1;
    readonly Dictionary<string, List<ColInfo>> _cols = new(StringComparer.OrdinalIgnoreCase);
    readonly HashSet<string> _inferring = new(StringComparer.OrdinalIgnoreCase);

    public Catalog(Session s) { _s = s; }

    SqliteConnection C => _s.Conn;

    public static void EnsureMeta(SqliteConnection c)
    {
        Server.Exec(c, @"CREATE TABLE IF NOT EXISTS __tsql_objects(id INTEGER PRIMARY KEY, name TEXT COLLATE NOCASE UNIQUE, type TEXT, text TEXT, created TEXT);
                         CREATE TABLE IF NOT EXISTS __tsql_identity(tbl TEXT COLLATE NOCASE PRIMARY KEY, col TEXT, type TEXT, seed INTEGER, incr INTEGER);
                         CREATE TABLE IF NOT EXISTS __tsql_users(name TEXT COLLATE NOCASE PRIMARY KEY, login TEXT);
                         CREATE TABLE IF NOT EXISTS __tsql_dbinfo(key TEXT PRIMARY KEY, value TEXT);");
        // tables made outside the server (or before __tsql_objects existed) get ids too
        Server.Exec(c, @"INSERT OR IGNORE INTO __tsql_objects(name, type, created)
                         SELECT name, CASE type WHEN 'view' THEN 'V' ELSE 'U' END, strftime('%Y-%m-%d %H:%M:%f','now','localtime') FROM sqlite_master
                         WHERE type IN ('table','view') AND name NOT LIKE 'sqlite!_%' ESCAPE '!' AND name NOT LIKE '!_!_tsql!_%' ESCAPE '!'");
    }

    public static void SetDbInfo(SqliteConnection c, string name)
    {
        EnsureMeta(c);
        Server.Exec(c, "INSERT OR REPLACE INTO __tsql_dbinfo(key, value) VALUES('name', @n)", ("@n", name));
        if (GetDbInfo(c, "file") == null)
            Server.Exec(c, "INSERT OR REPLACE INTO __tsql_dbinfo(key, value) VALUES('file', @n)", ("@n", name + ".mdf"));
    }

    public static string GetDbInfo(SqliteConnection c, string key)
    {
        try { return Server.Scalar(c, "SELECT value FROM __tsql_dbinfo WHERE key = @k", ("@k", key)) as string; }
        catch (SqliteException) { return null; }
    }

    public void Invalidate() { _version = -1; _cols.Clear(); }

    void Check()
    {
        var v = Convert.ToInt64(Server.Scalar(C, "PRAGMA schema_version"));
        if (v != _version) { _cols.Clear(); _version = v; }
    }

    public ObjInfo Object(string name)
    {
        if (string.IsNullOrEmpty(name)) return null;
        using var cmd = C.CreateCommand();
        cmd.CommandText = "SELECT id, name, type, text FROM __tsql_objects WHERE name = @n";
        cmd.Parameters.AddWithValue("@n", name);
        using var r = cmd.ExecuteReader();
        if (r.Read())
        {
            var o = new ObjInfo { Id = r.GetInt64(0), Name = r.GetString(1), Kind = r.GetString(2), Text = r.IsDBNull(3) ? null : r.GetString(3) };
            if (o.Kind is "U" or "V")
            {
                // still there?
                var t = Server.Scalar(C, "SELECT type FROM sqlite_master WHERE name = @n COLLATE NOCASE AND type IN ('table','view')", ("@n", name)) as string;
                if (t == null) return null;
            }
            return o;
        }
        r.Close();
        var ty = Server.Scalar(C, "SELECT type FROM sqlite_master WHERE name = @n COLLATE NOCASE AND type IN ('table','view')", ("@n", name)) as string;
        if (ty == null) return null;
        var realName = (string)Server.Scalar(C, "SELECT name FROM sqlite_master WHERE name = @n COLLATE NOCASE AND type IN ('table','view')", ("@n", name));
        return new ObjInfo { Id = StableId(realName), Name = realName, Kind = ty == "view" ? "V" : "U" };
    }

    static long StableId(string name)
    {
        unchecked
        {
            int h = 17;
            foreach (var ch in name.ToLowerInvariant()) h = h * 31 + ch;
            return Math.Abs(h % 1000000000) + 1000000;
        }
    }

    public void Register(string name, string kind, string text)
    {
        Server.Exec(C, "DELETE FROM __tsql_objects WHERE name = @n", ("@n", name));
        Server.Exec(C, "INSERT INTO __tsql_objects(name, type, text, created) VALUES(@n, @t, @x, @c)",
            ("@n", name), ("@t", kind), ("@x", text), ("@c", DateTime.Now.ToString(Conv.DateFormat)));
    }

    public void Unregister(string name)
    {
        Server.Exec(C, "DELETE FROM __tsql_objects WHERE name = @n", ("@n", name));
        Server.Exec(C, "DELETE FROM __tsql_identity WHERE tbl = @n", ("@n", name));
    }

    public object ObjectIdOf(string name, string type)
    {
        if (name == null) return null;
        var parts = new Parser(name).ParseNameSafe();
        if (parts == null) return null;
        var n = parts[^1];
        if (n.StartsWith("#"))
            return Server.Scalar(C, "SELECT count(*) FROM temp.sqlite_master WHERE name = @n COLLATE NOCASE", ("@n", n)) is long c && c > 0 ? StableId("#" + n) : null;
        if (parts.Length >= 3 && parts[^3].Length > 0 && !parts[^3].Equals(_s.DatabaseName, StringComparison.OrdinalIgnoreCase)) return null;
        var o = Object(n);
        if (o == null) return null;
        if (type != null)
        {
            var t = type.Trim().ToUpperInvariant();
            if (t != o.Kind && !(t == "IF" && o.Kind == "FN") && !(t == "TF" && o.Kind == "FN")) return null;
        }
        return o.Id;
    }

    public object ObjectNameOf(object id)
    {
        if (id == null) return null;
        var n = Convert.ToInt64(id);
        return Server.Scalar(C, "SELECT name FROM __tsql_objects WHERE id = @i", ("@i", n));
    }

    public object ObjectProperty(object id, string prop)
    {
        if (id == null || prop == null) return null;
        var n = Convert.ToInt64(id);
        var kind = Server.Scalar(C, "SELECT type FROM __tsql_objects WHERE id = @i", ("@i", n)) as string;
        if (kind == null) return null;
        return prop.ToLowerInvariant() switch
        {
            "isusertable" or "istable" => kind == "U" ? 1L : 0L,
            "isview" => kind == "V" ? 1L : 0L,
            "isprocedure" => kind == "P" ? 1L : 0L,
            "isscalarfunction" => kind == "FN" ? 1L : 0L,
            "ismsshipped" => 0L,
            _ => null
        };
    }

    public object IdentCurrent(string table)
    {
        if (table == null) return null;
        var parts = new Parser(table).ParseNameSafe();
        var n = parts?[^1] ?? table;
        var seq = Server.Scalar(C, "SELECT seq FROM sqlite_sequence WHERE name = @n COLLATE NOCASE", ("@n", n));
        if (seq != null) return seq;
        var id = Server.Scalar(C, "SELECT seed FROM __tsql_identity WHERE tbl = @n", ("@n", n));
        return id;
    }

    public object ColLength(string table, string col)
    {
        if (table == null || col == null) return null;
        var parts = new Parser(table).ParseNameSafe();
        var cols = Columns(parts?[^1] ?? table);
        var c = cols?.FirstOrDefault(x => x.Name.Equals(col, StringComparison.OrdinalIgnoreCase));
        if (c == null) return null;
        var t = c.Type;
        if (t == null) return 8L;
        if (t.Length == int.MaxValue) return -1L;
        return t.Name switch
        {
            "nvarchar" or "nchar" => (long)t.Length * 2,
            "varchar" or "char" or "varbinary" or "binary" => (long)t.Length,
            "int" or "real" or "smallmoney" or "smalldatetime" => 4L,
            "bigint" or "float" or "money" or "datetime" => 8L,
            "smallint" => 2L,
            "tinyint" or "bit" => 1L,
            "decimal" or "numeric" => t.Precision <= 9 ? 5L : t.Precision <= 19 ? 9L : t.Precision <= 28 ? 13L : 17L,
            "ntext" or "text" or "image" => 16L,
            "uniqueidentifier" => 16L,
            "date" => 3L,
            _ => 8L
        };
    }

    public string IdentityColumn(string table, out TypeSpec type)
    {
        type = null;
        using var cmd = C.CreateCommand();
        cmd.CommandText = "SELECT col, type FROM __tsql_identity WHERE tbl = @n";
        cmd.Parameters.AddWithValue("@n", table);
        using var r = cmd.ExecuteReader();
        if (!r.Read()) return null;
        type = TypeSpec.Parse(r.GetString(1));
        return r.GetString(0);
    }

    /// <summary>Columns of a table or view with their T-SQL types (null when the name is not a table or view).</summary>
    public List<ColInfo> Columns(string name)
    {
        Check();
        if (_cols.TryGetValue(name, out var cached)) return cached;
        var o = Object(name);
        if (o == null) return null;
        List<ColInfo> list;
        if (o.Kind == "U") list = TableColumns(o.Name, false);
        else if (o.Kind == "V") list = ViewColumns(o);
        else return null;
        _cols[name] = list;
        return list;
    }

    public List<ColInfo> TableColumns(string name, bool temp)
    {
        var list = new List<ColInfo>();
        string identCol = null; TypeSpec identType = null;
        if (!temp) identCol = IdentityColumn(name, out identType);
        else
        {
            try
            {
                using var ic = C.CreateCommand();
                ic.CommandText = "SELECT col, type FROM temp.__tsql_temp_identity WHERE tbl = @n";
                ic.Parameters.AddWithValue("@n", name);
                using var ir = ic.ExecuteReader();
                if (ir.Read()) { identCol = ir.GetString(0); identType = TypeSpec.Parse(ir.GetString(1)); }
            }
            catch (SqliteException) { }
        }
        using var cmd = C.CreateCommand();
        cmd.CommandText = (temp ? "PRAGMA temp.table_xinfo(" : "PRAGMA table_xinfo(") + Emitter.Q(name) + ")";
        using var r = cmd.ExecuteReader();
        while (r.Read())
        {
            var cname = r.GetString(1);
            var decl = r.IsDBNull(2) ? "" : r.GetString(2);
            var hidden = r.FieldCount > 6 ? r.GetInt64(6) : 0;
            if (hidden == 1) continue;
            bool ident = identCol != null && cname.Equals(identCol, StringComparison.OrdinalIgnoreCase);
            var type = ident ? identType : DeclType(decl);
            list.Add(new ColInfo(cname, type) { Identity = ident, NotNull = r.GetInt64(3) != 0 || ident, HasDefault = !r.IsDBNull(4) || hidden != 0, Computed = hidden != 0 });
        }
        if (list.Count == 0) return null;
        return list;
    }

    public static TypeSpec DeclType(string decl)
    {
        if (string.IsNullOrWhiteSpace(decl)) return null;
        var d = decl.Trim();
        var up = d.ToUpperInvariant();
        if (up == "INTEGER") return TypeSpec.Of("bigint");
        if (up == "TEXT") return TypeSpec.Of("nvarchar", int.MaxValue);
        if (up == "BLOB") return TypeSpec.Of("varbinary", int.MaxValue);
        if (up == "NUM" || up == "NUMERIC") return TypeSpec.Of("float");
        var t = TypeSpec.Parse(d);
        if (t == null || !TypeSpec.Known.Contains(t.Name)) return null;
        return t;
    }

    List<ColInfo> ViewColumns(ObjInfo o)
    {
        List<ColInfo> list = null;
        if (o.Text != null && _inferring.Add(o.Name))
        {
            try
            {
                var stmts = Parser.ParseBatch(o.Text);
                if (stmts.Count == 1 && stmts[0] is CreateViewStmt cv)
                {
                    var em = new Emitter(_s, new Frame(null));
                    list = em.InferQuery(cv.Q, null);
                    if (list != null && cv.ColumnNames != null && cv.ColumnNames.Count == list.Count)
                        list = list.Select((c, i) => new ColInfo(cv.ColumnNames[i], c.Type)).ToList();
                }
            }
            catch (SqlSyntaxException) { }
            catch (SqlError) { }
            finally { _inferring.Remove(o.Name); }
        }
        // names as SQLite reports them, types from the inference where known
        var pr = new List<ColInfo>();
        using (var cmd = C.CreateCommand())
        {
            cmd.CommandText = "PRAGMA table_info(" + Emitter.Q(o.Name) + ")";
            try
            {
                using var r = cmd.ExecuteReader();
                while (r.Read()) pr.Add(new ColInfo(r.GetString(1), DeclType(r.IsDBNull(2) ? "" : r.GetString(2))));
            }
            catch (SqliteException) { }
        }
        if (list == null || list.Count != pr.Count) return pr.Count > 0 ? pr : list;
        for (int i = 0; i < pr.Count; i++) pr[i].Type = list[i].Type ?? pr[i].Type;
        return pr;
    }

    // ---------------- users ----------------
    public void GrantDbAccess(string login, string name)
    {
        if (Server.Scalar(C, "SELECT count(*) FROM __tsql_users WHERE name = @n", ("@n", name)) is long c && c > 0)
            throw new SqlError(15023, $"User, group, or role '{name}' already exists in the current database.");
        Server.Exec(C, "INSERT INTO __tsql_users(name, login) VALUES(@n, @l)", ("@n", name), ("@l", login));
    }
}
