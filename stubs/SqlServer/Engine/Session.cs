// Stands in for Microsoft SQL Server (not available on this machine): one client connection. Runs T-SQL batches,
// procedure calls and transaction requests against the current database's SQLite file, statement by statement.
using System.Globalization;
using System.Text;
using Microsoft.Data.Sqlite;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Engine;

public sealed class VarSlot
{
    public TypeSpec Type;
    public object Value;   // storage form
}

public sealed class Frame
{
    public readonly Frame Parent;
    readonly Dictionary<string, VarSlot> _vars = new();
    public object LastIdentity;
    public SqlError CaughtError;
    public int NestLevel;
    public string ProcName = "";

    public Frame(Frame parent) { Parent = parent; NestLevel = parent == null ? 0 : parent.NestLevel + 1; }

    public bool TryGet(string name, out VarSlot v) => _vars.TryGetValue(name, out v);
    public bool Has(string name) => _vars.ContainsKey(name);
    public void Declare(string name, TypeSpec t, object value) => _vars[name] = new VarSlot { Type = t, Value = value };
    public IEnumerable<KeyValuePair<string, VarSlot>> All => _vars;
}

public sealed class OutCol
{
    public string Name;
    public TypeSpec Type;
    public bool Identity;
}

/// <summary>Where a session's results go (the TDS writer, or a capture for INSERT ... EXEC).</summary>
public interface ISink
{
    void ResultSet(List<OutCol> cols, List<object[]> rows);
    void Done(long? count, ushort curCmd, bool inProc);
    void Info(int number, string message, byte severity = 0);
    void EnvDatabase(string newDb, string oldDb);
    void EnvTran(int kind);  // 8 begin, 9 commit, 10 rollback
}

public sealed class CaptureSink : ISink
{
    public readonly List<(List<OutCol> Cols, List<object[]> Rows)> Sets = new();
    public void ResultSet(List<OutCol> cols, List<object[]> rows) => Sets.Add((cols, rows));
    public void Done(long? count, ushort curCmd, bool inProc) { }
    public void Info(int number, string message, byte severity = 0) { }
    public void EnvDatabase(string newDb, string oldDb) { }
    public void EnvTran(int kind) { }
}

public sealed class RpcParam
{
    public string Name;          // "@x" lower case, or "" when sent without a name
    public string OriginalName;  // as the client sent it (return values are matched by it)
    public object Value;         // storage form
    public TypeSpec Type;        // type the client sent
    public bool Output;
    public bool IsDefault;
    public object Result;        // value after the call (output parameters)
}

enum Flow { Normal, Break, Continue, Return }

public sealed partial class Session : IDisposable
{
    public const string VersionString = "Microsoft SQL Server 2019 (RTM) - 15.0.2000.5 (X64) stand-in on SQLite";
    public readonly Server Server;
    public SqliteConnection Conn { get; private set; }
    public string DatabaseName { get; private set; }
    public string LoginDatabase { get; private set; }
    public string Login = "sa";
    public string HostName = "";
    public string AppName = "";
    public readonly int Spid;
    public Catalog Catalog { get; }
    public int TranCount;
    public object LastIdentityAny;
    public long LastRowCount;
    public long LastError;
    public ISink Sink;
    bool _noCount;
    readonly Dictionary<string, bool> _identityInsert = new(StringComparer.OrdinalIgnoreCase);
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    public Session(Server server)
    {
        Server = server;
        Spid = server.NextSpid();
        Catalog = new Catalog(this);
    }

    public void Dispose()
    {
        try { if (TranCount > 0) Raw("ROLLBACK"); } catch (SqliteException) { }
        Conn?.Dispose();
        Conn = null;
    }

    public static object ServerProperty(string p) => p?.ToLowerInvariant() switch
    {
        "productversion" => "15.0.2000.5",
        "productlevel" => "RTM",
        "edition" => "Developer Edition (64-bit)",
        "engineedition" => 3L,
        "servername" or "machinename" => Environment.MachineName,
        "instancename" => null,
        "collation" => "SQL_Latin1_General_CP1_CI_AS",
        "isintegratedsecurityonly" => 0L,
        _ => null
    };

    // ---------------- database context ----------------
    /// <summary>Makes a database current; error 4060 at login (911 for USE) when it is not attached.</summary>
    public void UseDatabase(string name, bool atLogin, string attachFile = null)
    {
        if (string.IsNullOrEmpty(name)) name = "master";
        var db = Server.FindDb(name);
        if (db == null && atLogin && !string.IsNullOrEmpty(attachFile))
        {
            Server.Attach(name, attachFile, null);
            db = Server.FindDb(name);
        }
        if (db == null)
        {
            if (atLogin) throw new SqlError(4060, $"Cannot open database \"{name}\" requested by the login. The login failed.", 11);
            throw new SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
        }
        if (!File.Exists(db.FileName))
            throw new SqlError(atLogin ? 4060 : 945, $"Database '{db.Name}' cannot be opened due to inaccessible files or insufficient memory or disk space.", 14);
        if (TranCount > 0 && Conn != null && !atLogin)
            throw new SqlError(3906, "USE of another database inside an open transaction is not supported by this server.");
        var old = DatabaseName;
        var c = Server.OpenFile(db.FileName, true);
        Catalog.EnsureMeta(c);
        Conn?.Dispose();
        Conn = c;
        DatabaseName = db.Name;
        if (atLogin) LoginDatabase = db.Name;
        Catalog.Invalidate();
        Sink?.EnvDatabase(db.Name, old ?? db.Name);
    }

    /// <summary>sp_reset_connection: a pooled connection starts clean.</summary>
    public void Reset(bool keepTran)
    {
        if (!keepTran && TranCount > 0)
        {
            try { Raw("ROLLBACK"); } catch (SqliteException) { }
            TranCount = 0;
        }
        try { Raw("PRAGMA temp.writable_schema = 0"); } catch (SqliteException) { }
        DropTempTables();
        _identityInsert.Clear();
        _noCount = false;
        if (!DatabaseName.Equals(LoginDatabase, StringComparison.OrdinalIgnoreCase))
        {
            var sink = Sink; Sink = null;
            try { UseDatabase(LoginDatabase, true); } finally { Sink = sink; }
        }
    }

    void DropTempTables()
    {
        var names = new List<string>();
        using (var cmd = Conn.CreateCommand())
        {
            cmd.CommandText = "SELECT name FROM temp.sqlite_master WHERE type = 'table'";
            using var r = cmd.ExecuteReader();
            while (r.Read()) names.Add(r.GetString(0));
        }
        foreach (var n in names) Raw("DROP TABLE temp." + Emitter.Q(n));
    }

    void Raw(string sql)
    {
        using var cmd = Conn.CreateCommand();
        cmd.CommandText = sql;
        cmd.ExecuteNonQuery();
    }

    bool SqliteInTransaction => SQLitePCL.raw.sqlite3_get_autocommit(Conn.Handle) == 0;

    // ---------------- transactions ----------------
    public void BeginTran()
    {
        if (TranCount == 0)
        {
            if (!SqliteInTransaction) Raw("BEGIN");
            Sink?.EnvTran(8);
        }
        TranCount++;
    }

    public void CommitTran()
    {
        SyncTran();
        if (TranCount == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        TranCount--;
        if (TranCount == 0)
        {
            try { if (SqliteInTransaction) Raw("COMMIT"); }
            catch (SqliteException e) { TranCount = 1; throw MapError(e, "COMMIT"); }
            Sink?.EnvTran(9);
        }
    }

    public void RollbackTran()
    {
        SyncTran();
        if (TranCount == 0) throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        TranCount = 0;
        if (SqliteInTransaction) Raw("ROLLBACK");
        Sink?.EnvTran(10);
    }

    void SyncTran()
    {
        if (TranCount > 0 && !SqliteInTransaction)
        {
            // SQLite ended the transaction itself (after an error that rolls back): report it the way SQL Server does
            TranCount = 0;
            Sink?.EnvTran(10);
        }
    }

    // ---------------- batches ----------------
    public void ExecuteBatch(string sql)
    {
        var frame = new Frame(null);
        RunText(sql, frame, false);
    }

    void RunText(string sql, Frame frame, bool inProc)
    {
        List<Stmt> stmts;
        try { stmts = Parser.ParseBatch(sql); }
        catch (SqlSyntaxException e) { throw new SqlError(102, e.Message, 15) { Line = LineOf(sql, 0) }; }
        foreach (var st in stmts)
        {
            var flow = ExecStmt(st, frame, inProc, sql);
            if (flow == Flow.Return) break;
        }
    }

    static int LineOf(string text, int pos)
    {
        if (text == null) return 1;
        int line = 1;
        for (int i = 0; i < pos && i < text.Length; i++) if (text[i] == '\n') line++;
        return line;
    }

    Flow ExecStmt(Stmt st, Frame f, bool inProc, string text)
    {
        try
        {
            return ExecStmtInner(st, f, inProc, text);
        }
        catch (SqliteException e)
        {
            var err = MapError(e, StatementWord(st));
            err.Line = LineOf(text, st.Pos);
            err.Proc = f.ProcName;
            LastError = err.Number;
            SyncTran();
            throw err;
        }
        catch (SqlError e)
        {
            if (e.Line <= 1) e.Line = LineOf(text, st.Pos);
            if (string.IsNullOrEmpty(e.Proc)) e.Proc = f.ProcName;
            LastError = e.Number;
            SyncTran();
            throw;
        }
    }

    static string StatementWord(Stmt s) => s switch
    {
        InsertStmt => "INSERT",
        UpdateStmt => "UPDATE",
        DeleteStmt => "DELETE",
        _ => "SELECT"
    };

    Flow ExecStmtInner(Stmt st, Frame f, bool inProc, string text)
    {
        LastError = 0;
        switch (st)
        {
            case SelectStmt s: ExecSelect(s, f, inProc); return Flow.Normal;
            case InsertStmt s: ExecInsert(s, f, inProc); return Flow.Normal;
            case UpdateStmt s: ExecUpdate(s, f, inProc); return Flow.Normal;
            case DeleteStmt s: ExecDelete(s, f, inProc); return Flow.Normal;
            case CreateTableStmt s: CreateTable(s, f); return Flow.Normal;
            case CreateViewStmt s: CreateView(s, f); return Flow.Normal;
            case CreateProcStmt s: CreateProc(s); return Flow.Normal;
            case CreateFunctionStmt s: throw new SqlError(4121, $"User-defined functions are not supported by this server ('{string.Join(".", s.Name)}').");
            case CreateIndexStmt s: CreateIndex(s); return Flow.Normal;
            case DropStmt s: Drop(s); return Flow.Normal;
            case AlterTableStmt s: AlterTable(s, f); return Flow.Normal;
            case IfStmt s:
                {
                    var b = EvalCondition(s.Cond, f);
                    if (b) return ExecStmt(s.Then, f, inProc, text);
                    if (s.Else != null) return ExecStmt(s.Else, f, inProc, text);
                    return Flow.Normal;
                }
            case BlockStmt s:
                foreach (var x in s.Body)
                {
                    var fl = ExecStmt(x, f, inProc, text);
                    if (fl != Flow.Normal) return fl;
                }
                return Flow.Normal;
            case TryStmt s:
                try
                {
                    foreach (var x in s.Try.Body)
                    {
                        var fl = ExecStmt(x, f, inProc, text);
                        if (fl != Flow.Normal) return fl;
                    }
                }
                catch (SqlError e)
                {
                    var saved = f.CaughtError;
                    f.CaughtError = e;
                    try
                    {
                        foreach (var x in s.Catch.Body)
                        {
                            var fl = ExecStmt(x, f, inProc, text);
                            if (fl != Flow.Normal) return fl;
                        }
                    }
                    finally { f.CaughtError = saved; }
                }
                return Flow.Normal;
            case WhileStmt s:
                {
                    int guard = 0;
                    while (EvalCondition(s.Cond, f))
                    {
                        if (++guard > 10_000_000) throw new SqlError(50000, "WHILE loop ran too long.");
                        var fl = ExecStmt(s.Body, f, inProc, text);
                        if (fl == Flow.Break) break;
                        if (fl == Flow.Return) return fl;
                    }
                    return Flow.Normal;
                }
            case BreakStmt: return Flow.Break;
            case ContinueStmt: return Flow.Continue;
            case DeclareStmt s:
                foreach (var (name, type, init) in s.Vars)
                {
                    if (f.Has(name)) throw new SqlError(134, $"The variable name '{name}' has already been declared. Variable names must be unique within a query batch or stored procedure.", 15);
                    f.Declare(name, type, null);
                    if (init != null) { var v = EvalScalar(init, f); f.TryGet(name, out var sl); sl.Value = Conv.To(v, type); }
                }
                return Flow.Normal;
            case SetVarStmt s:
                {
                    if (!f.TryGet(s.Name, out var slot)) throw new SqlError(137, $"Must declare the scalar variable \"{s.Name}\".", 15);
                    Expr e = s.Value;
                    if (s.Op != "=") e = new Bin { Op = s.Op.Substring(0, 1), L = new VarRef { Name = s.Name }, R = s.Value };
                    slot.Value = Conv.To(EvalScalar(e, f), slot.Type);
                    return Flow.Normal;
                }
            case SetOptionStmt s: SetOption(s); return Flow.Normal;
            case ReturnStmt s:
                _returnValue = s.Value != null ? Conv.To(EvalScalar(s.Value, f), TypeSpec.Of("int")) : 0L;
                return Flow.Return;
            case ExecStmt s: ExecProcStmt(s, f); return Flow.Normal;
            case PrintStmt s:
                {
                    var v = EvalScalar(s.Value, f);
                    Sink.Info(0, Conv.To(v, TypeSpec.Of("nvarchar", 4000)) as string ?? "");
                    return Flow.Normal;
                }
            case RaiseErrorStmt s: RaiseError(s, f); return Flow.Normal;
            case TransStmt s:
                switch (s.Kind)
                {
                    case "BEGIN": BeginTran(); break;
                    case "COMMIT": CommitTran(); break;
                    case "ROLLBACK": RollbackTran(); break;
                    case "SAVE": break;
                }
                return Flow.Normal;
            case UseStmt s: UseDatabase(s.Db, false); return Flow.Normal;
            case TruncateStmt s:
                {
                    var (sql, _, name) = new Emitter(this, f).ResolveTable(s.Table);
                    Raw("DELETE FROM " + sql);
                    try { Raw("DELETE FROM sqlite_sequence WHERE name = " + Emitter.Literal(name)); } catch (SqliteException) { }
                    ReseedIdentity(name);
                    return Flow.Normal;
                }
            case BackupStmt s: Backup(s, f); return Flow.Normal;
            case RestoreStmt s: Restore(s, f, inProc); return Flow.Normal;
            case CreateDatabaseStmt s:
                if (s.ForAttach || s.Files.Count > 0 && File.Exists(Server.MapPath(Convert.ToString(EvalScalar(s.Files[0], f), Inv))))
                    Server.Attach(s.Db, Convert.ToString(EvalScalar(s.Files[0], f), Inv), s.Files.Count > 1 ? Convert.ToString(EvalScalar(s.Files[1], f), Inv) : null);
                else Server.Create(s.Db, s.Files.Count > 0 ? Convert.ToString(EvalScalar(s.Files[0], f), Inv) : null);
                return Flow.Normal;
            case DropDatabaseStmt s:
                foreach (var d in s.Dbs)
                {
                    if (Server.FindDb(d) == null && s.IfExists) continue;
                    if (d.Equals(DatabaseName, StringComparison.OrdinalIgnoreCase))
                        throw new SqlError(3702, $"Cannot drop database \"{d}\" because it is currently in use.");
                    Server.Drop(d);
                }
                return Flow.Normal;
            case NoopStmt: return Flow.Normal;
        }
        throw new SqlError(102, "This statement is not supported by this server.", 15);
    }

    object _returnValue;

    void SetOption(SetOptionStmt s)
    {
        if (s.Words.Count == 0) return;
        var w = s.Words[0];
        if (w == "NOCOUNT") _noCount = s.Words.Count > 1 && s.Words[^1] == "ON";
        else if (w == "IDENTITY_INSERT")
        {
            var name = s.Table[^1];
            var cols = name.StartsWith("#") ? Catalog.TableColumns(name, true) : Catalog.Columns(name);
            if (cols == null) throw new SqlError(208, $"Invalid object name '{name}'.");
            if (!cols.Any(c => c.Identity)) throw new SqlError(8106, $"Table '{name}' does not have the identity property. Cannot perform SET operation.");
            _identityInsert[name] = s.Words[^1] == "ON";
        }
    }

    void RaiseError(RaiseErrorStmt s, Frame f)
    {
        if (s.IsThrow)
        {
            if (s.Args.Count == 0)
            {
                if (f.CaughtError != null) throw f.CaughtError;
                throw new SqlError(10704, "To rethrow an error, a THROW statement must be used inside a CATCH block.");
            }
            var num = Convert.ToInt32(EvalScalar(s.Args[0], f), Inv);
            var msg = Convert.ToString(EvalScalar(s.Args[1], f), Inv);
            var state = Convert.ToByte(EvalScalar(s.Args[2], f), Inv);
            throw new SqlError(num, msg, 16, state);
        }
        var first = EvalScalar(s.Args[0], f);
        var sev = s.Args.Count > 1 ? Convert.ToInt32(EvalScalar(s.Args[1], f), Inv) : 16;
        var st = s.Args.Count > 2 ? Convert.ToByte(EvalScalar(s.Args[2], f), Inv) : (byte)1;
        var args = s.Args.Skip(3).Select(a => EvalScalar(a, f)).ToArray();
        int number = 50000;
        string text = first is long n ? $"Error {n}" : Format(Convert.ToString(first, Inv), args);
        if (first is long n2) number = (int)n2;
        if (sev <= 10) { Sink.Info(number, text, (byte)sev); return; }
        throw new SqlError(number, text, (byte)Math.Min(sev, 25), st);
    }

    static string Format(string fmt, object[] args)
    {
        var sb = new StringBuilder();
        int ai = 0;
        for (int i = 0; i < fmt.Length; i++)
        {
            if (fmt[i] == '%' && i + 1 < fmt.Length)
            {
                int j = i + 1;
                while (j < fmt.Length && "-+ #0123456789.".IndexOf(fmt[j]) >= 0) j++;
                if (j < fmt.Length && "sdiuxXo".IndexOf(fmt[j]) >= 0)
                {
                    sb.Append(ai < args.Length ? Convert.ToString(args[ai++], Inv) : "(null)");
                    i = j;
                    continue;
                }
                if (fmt[j - 1] == '%') { sb.Append('%'); i = j - 1; continue; }
            }
            sb.Append(fmt[i]);
        }
        return sb.ToString();
    }

    // ---------------- evaluation ----------------
    public object EvalScalar(Expr e, Frame f)
    {
        var em = new Emitter(this, f);
        var sql = "SELECT " + em.Expr(e, new Scope());
        return Scalar(sql, em.Params);
    }

    bool EvalCondition(Expr e, Frame f)
    {
        var em = new Emitter(this, f);
        var sql = "SELECT CASE WHEN " + em.Expr(e, new Scope()) + " THEN 1 ELSE 0 END";
        return Scalar(sql, em.Params) is long l && l == 1;
    }

    SqliteCommand Cmd(string sql, Dictionary<string, object> ps)
    {
        var cmd = Conn.CreateCommand();
        cmd.CommandText = sql;
        if (ps != null)
            foreach (var (k, v) in ps)
                cmd.Parameters.AddWithValue(k, v ?? DBNull.Value);
        return cmd;
    }

    object Scalar(string sql, Dictionary<string, object> ps)
    {
        using var cmd = Cmd(sql, ps);
        var r = cmd.ExecuteScalar();
        return r is DBNull ? null : r;
    }

    int NonQuery(string sql, Dictionary<string, object> ps)
    {
        using var cmd = Cmd(sql, ps);
        return cmd.ExecuteNonQuery();
    }

    void DoneCount(long n, ushort curCmd, bool inProc)
    {
        LastRowCount = n;
        if (!_noCount) Sink.Done(n, curCmd, inProc);
    }

    // ---------------- errors ----------------
    public SqlError MapError(SqliteException e, string verb)
    {
        var msg = e.Message;
        var dec = Functions.Decode(msg);
        if (dec != null) return dec;
        // "SQLite Error 19: 'UNIQUE constraint failed: T.c'."
        var inner = msg;
        int q = msg.IndexOf('\'');
        if (q >= 0 && msg.EndsWith("'.")) inner = msg.Substring(q + 1, msg.Length - q - 3);
        if (inner.StartsWith("UNIQUE constraint failed: "))
        {
            var cols = inner.Substring(26).Split(", ").Select(x => x.Contains('.') ? x.Split('.') : new[] { "", x }).ToList();
            var table = cols[0][0];
            bool isPk = IsPrimaryKey(table, cols.Select(c => c[1]).ToList());
            return isPk
                ? new SqlError(2627, $"Violation of PRIMARY KEY constraint 'PK_{table}'. Cannot insert duplicate key in object 'dbo.{table}'.\r\nThe statement has been terminated.", 14)
                : new SqlError(2601, $"Cannot insert duplicate key row in object 'dbo.{table}' with unique index 'IX_{table}_{string.Join("_", cols.Select(c => c[1]))}'.\r\nThe statement has been terminated.", 14);
        }
        if (inner.StartsWith("NOT NULL constraint failed: "))
        {
            var tc = inner.Substring(28).Split('.');
            var col = tc.Length > 1 ? tc[1] : tc[0];
            return new SqlError(515, $"Cannot insert the value NULL into column '{col}', table '{DatabaseName}.dbo.{tc[0]}'; column does not allow nulls. {(verb == "UPDATE" ? "UPDATE" : "INSERT")} fails.\r\nThe statement has been terminated.");
        }
        if (inner.StartsWith("FOREIGN KEY constraint failed"))
            return verb == "DELETE"
                ? new SqlError(547, "The DELETE statement conflicted with the REFERENCE constraint. The conflict occurred in database '" + DatabaseName + "'.\r\nThe statement has been terminated.")
                : new SqlError(547, $"The {verb} statement conflicted with the FOREIGN KEY constraint. The conflict occurred in database '{DatabaseName}'.\r\nThe statement has been terminated.");
        if (inner.StartsWith("CHECK constraint failed: "))
            return new SqlError(547, $"The {verb} statement conflicted with the CHECK constraint \"{inner.Substring(25)}\". The conflict occurred in database '{DatabaseName}'.\r\nThe statement has been terminated.");
        if (inner.StartsWith("no such table: "))
            return new SqlError(208, $"Invalid object name '{inner.Substring(15).Replace("main.", "")}'.");
        if (inner.StartsWith("no such column: "))
            return new SqlError(207, $"Invalid column name '{inner.Substring(16).Split(" - ")[0].Trim('"').Split('.').Last().Trim('"')}'.");
        if (inner.StartsWith("ambiguous column name: "))
            return new SqlError(209, $"Ambiguous column name '{inner.Substring(23).Split('.').Last()}'.");
        if (inner.StartsWith("no such function: "))
            return new SqlError(195, $"'{inner.Substring(18)}' is not a recognized built-in function name.", 15);
        if (inner.Contains("already exists"))
            return new SqlError(2714, $"There is already an object named '{inner.Split(' ').ElementAtOrDefault(1)?.Trim('"')}' in the database.");
        if (e.SqliteErrorCode is 5 or 6)
            return new SqlError(1222, "Lock request time out period exceeded.");
        if (inner.Contains("syntax error"))
            return new SqlError(102, "Incorrect syntax: " + inner, 15);
        if (inner.Contains("misuse of aggregate") || inner.Contains("aggregate functions are not allowed"))
            return new SqlError(147, "An aggregate may not appear in the WHERE clause unless it is in a subquery contained in a HAVING clause or a select list.", 15);
        if (inner.Contains("columns but") || inner.Contains("values for"))
            return new SqlError(213, "Column name or number of supplied values does not match table definition.");
        return new SqlError(50000, inner);
    }

    bool IsPrimaryKey(string table, List<string> cols)
    {
        try
        {
            var pk = new List<string>();
            using var cmd = Conn.CreateCommand();
            cmd.CommandText = "PRAGMA table_info(" + Emitter.Q(table) + ")";
            using var r = cmd.ExecuteReader();
            while (r.Read()) if (r.GetInt64(5) > 0) pk.Add(r.GetString(1));
            return pk.Count == cols.Count && pk.All(p => cols.Contains(p, StringComparer.OrdinalIgnoreCase));
        }
        catch (SqliteException) { return false; }
    }
}
