// Stands in for Microsoft SQL Server (not available on this machine): EXEC of stored procedures (the database's own,
// kept as their CREATE PROCEDURE text, and the system procedures the program calls), sp_executesql, and RPC requests.
using System.Collections.Concurrent;
using System.Globalization;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Engine;

public sealed class ProcArg
{
    public string Name;       // "@x" or null (by position)
    public object Value;      // storage form
    public bool Output;
    public bool IsDefault;
    public TypeSpec Type;     // type the caller gave (RPC)
}

public sealed partial class Session
{
    static readonly ConcurrentDictionary<string, CreateProcStmt> ProcCache = new();

    /// <summary>EXEC proc args (T-SQL statement).</summary>
    void ExecProcStmt(ExecStmt s, Frame f)
    {
        if (s.Proc == null && s.Dynamic != null)
        {
            var text = Convert.ToString(EvalScalar(s.Dynamic, f), CultureInfo.InvariantCulture) ?? "";
            RunText(text, new Frame(f), true);
            return;
        }
        string procName;
        var args = new List<ExecArg>(s.Args);
        if (s.Proc.Length == 1 && s.Proc[0] == "@")
        {
            procName = Convert.ToString(EvalScalar(args[0].Value, f), CultureInfo.InvariantCulture);
            args.RemoveAt(0);
        }
        else procName = s.Proc[^1];
        var pargs = args.Select(a => new ProcArg
        {
            Name = a.Name,
            Value = a.Default ? null : EvalScalar(a.Value, f),
            IsDefault = a.Default,
            Output = a.Output
        }).ToList();
        var (status, outputs) = RunProc(procName, pargs, f, true);
        for (int i = 0; i < args.Count; i++)
        {
            if (args[i].Output && args[i].Value is VarRef vr && outputs.TryGetValue(i, out var v) && f.TryGet(vr.Name, out var slot))
                slot.Value = Conv.To(v, slot.Type);
        }
        if (s.ReturnVar != null && f.TryGet(s.ReturnVar, out var rs)) rs.Value = Conv.To(status, rs.Type);
    }

    /// <summary>RPC request from the client: a procedure by name (or sp_executesql) with typed parameters.</summary>
    public int ExecuteRpc(string procName, List<RpcParam> ps)
    {
        var frame = new Frame(null);
        var pargs = ps.Select(p => new ProcArg { Name = string.IsNullOrEmpty(p.Name) ? null : p.Name, Value = p.Value, Output = p.Output, IsDefault = p.IsDefault, Type = p.Type }).ToList();
        var (status, outputs) = RunProc(procName, pargs, frame, true);
        for (int i = 0; i < ps.Count; i++)
            if (ps[i].Output) ps[i].Result = outputs.TryGetValue(i, out var v) ? v : ps[i].Value;
        return (int)status;
    }

    /// <summary>Runs a procedure; returns its return status and the values of the OUTPUT arguments by argument index.</summary>
    (long Status, Dictionary<int, object> Outputs) RunProc(string name, List<ProcArg> args, Frame caller, bool inProc)
    {
        var outputs = new Dictionary<int, object>();
        var lname = name.ToLowerInvariant();
        if (lname.StartsWith("[")) lname = lname.Trim('[', ']');
        var dot = lname.LastIndexOf('.');
        if (dot >= 0) lname = lname.Substring(dot + 1);
        if (caller.NestLevel >= 32) throw new SqlError(217, "Maximum stored procedure, function, trigger, or view nesting level exceeded (limit 32).");
        if (lname.StartsWith("sp_") || lname.StartsWith("xp_"))
        {
            var r = SystemProc(lname, args, caller, outputs);
            if (r != null) return (r.Value, outputs);
        }
        var o = Catalog.Object(name.Contains('.') ? name.Substring(name.LastIndexOf('.') + 1).Trim('[', ']') : name.Trim('[', ']'));
        if (o == null || o.Kind != "P") throw new SqlError(2812, $"Could not find stored procedure '{name}'.");
        var def = ProcCache.GetOrAdd(o.Text, t =>
        {
            try { return Parser.ParseBatch(t).OfType<CreateProcStmt>().First(); }
            catch (SqlSyntaxException e) { throw new SqlError(102, e.Message, 15); }
        });
        var frame = new Frame(caller) { ProcName = o.Name };
        var bound = new bool[args.Count];
        int pos = 0;
        var byName = args.Select((a, i) => (a, i)).Where(x => x.a.Name != null).ToList();
        foreach (var (a, _) in byName)
            if (!def.Params.Any(p => p.Name.Equals(a.Name, StringComparison.OrdinalIgnoreCase)))
                throw new SqlError(8145, $"{a.Name} is not a parameter for procedure {o.Name}.");
        var positional = args.Select((a, i) => (a, i)).Where(x => x.a.Name == null).ToList();
        if (positional.Count > def.Params.Count) throw new SqlError(8144, $"Procedure or function {o.Name} has too many arguments specified.");
        var argIndexOf = new Dictionary<string, int>();
        foreach (var p in def.Params)
        {
            ProcArg arg = null; int idx = -1;
            if (pos < positional.Count) { (arg, idx) = positional[pos]; pos++; }
            else
            {
                var m = byName.FirstOrDefault(x => x.a.Name.Equals(p.Name, StringComparison.OrdinalIgnoreCase));
                if (m.a != null) { arg = m.a; idx = m.i; }
            }
            object value;
            if (arg == null || arg.IsDefault)
            {
                if (p.Default == null)
                    throw new SqlError(201, $"Procedure or function '{o.Name}' expects parameter '{p.Name}', which was not supplied.");
                value = EvalScalar(p.Default, frame);
            }
            else value = arg.Value;
            frame.Declare(p.Name, p.Type, Conv.To(value, p.Type));
            if (idx >= 0) argIndexOf[p.Name] = idx;
        }
        var savedNoCount = _noCount;
        _returnValue = 0L;
        try
        {
            foreach (var st in def.Body)
            {
                var fl = ExecStmt(st, frame, inProc, o.Text);
                if (fl == Flow.Return) break;
            }
        }
        finally { _noCount = savedNoCount; }
        var status = _returnValue is long l ? l : 0L;
        _returnValue = 0L;
        foreach (var p in def.Params.Where(p => p.Output))
            if (argIndexOf.TryGetValue(p.Name, out var i) && frame.TryGet(p.Name, out var slot))
                outputs[i] = slot.Value;
        return (status, outputs);
    }

    static string S(object v) => v == null ? null : Convert.ToString(v, CultureInfo.InvariantCulture);

    /// <summary>The system procedures; null when the name is not one of them.</summary>
    long? SystemProc(string name, List<ProcArg> args, Frame caller, Dictionary<int, object> outputs)
    {
        string A(string pname, int pos)
        {
            var a = args.FirstOrDefault(x => x.Name != null && x.Name.Equals(pname, StringComparison.OrdinalIgnoreCase));
            if (a == null && pos < args.Count && args[pos].Name == null) a = args[pos];
            return a == null || a.IsDefault ? null : S(a.Value);
        }
        switch (name)
        {
            case "sp_executesql":
                {
                    var stmt = A("@stmt", 0) ?? throw new SqlError(201, "Procedure or function 'sp_executesql' expects parameter '@statement', which was not supplied.");
                    var decl = A("@params", 1);
                    var frame = new Frame(caller);
                    var rest = args.Skip(args.Count > 1 && (args[1].Name == null || args[1].Name.Equals("@params", StringComparison.OrdinalIgnoreCase)) ? 2 : 1).ToList();
                    var restIdx = args.Count - rest.Count;
                    var defs = ParseParamDecls(decl);
                    for (int i = 0; i < defs.Count; i++)
                    {
                        var (pn, pt, _) = defs[i];
                        var a = rest.FirstOrDefault(x => x.Name != null && x.Name.Equals(pn, StringComparison.OrdinalIgnoreCase));
                        if (a == null && i < rest.Count && rest[i].Name == null) a = rest[i];
                        if (a == null) throw new SqlError(8178, $"The parameterized query '({decl})' expects the parameter '{pn}', which was not supplied.");
                        frame.Declare(pn, pt, Conv.To(a.Value, pt));
                    }
                    var savedNoCount = _noCount;
                    try { RunText(stmt, frame, true); }
                    finally { _noCount = savedNoCount; }
                    for (int i = 0; i < defs.Count; i++)
                    {
                        if (!defs[i].Output) continue;
                        var ai = args.FindIndex(x => x.Name != null && x.Name.Equals(defs[i].Name, StringComparison.OrdinalIgnoreCase));
                        if (ai < 0 && restIdx + i < args.Count) ai = restIdx + i;
                        if (ai >= 0 && frame.TryGet(defs[i].Name, out var slot)) outputs[ai] = slot.Value;
                    }
                    return 0;
                }
            case "sp_attach_db":
                {
                    var db = A("@dbname", 0);
                    var file = A("@filename1", 1) ?? throw new SqlError(201, "Procedure or function 'sp_attach_db' expects parameter '@filename1', which was not supplied.");
                    Server.Attach(db, file, A("@filename2", 2));
                    return 0;
                }
            case "sp_attach_single_file_db":
                Server.Attach(A("@dbname", 0), A("@physname", 1), null);
                return 0;
            case "sp_detach_db":
                {
                    var db = A("@dbname", 0) ?? throw new SqlError(201, "Procedure or function 'sp_detach_db' expects parameter '@dbname', which was not supplied.");
                    if (db.Equals(DatabaseName, StringComparison.OrdinalIgnoreCase))
                        throw new SqlError(3703, $"Cannot detach the database '{db}' because it is currently in use.");
                    Server.Detach(db);
                    return 0;
                }
            case "sp_addlogin":
                {
                    var login = A("@loginame", 0) ?? throw new SqlError(201, "Procedure or function 'sp_addlogin' expects parameter '@loginame', which was not supplied.");
                    Server.AddLogin(login, A("@defdb", 2));
                    return 0;
                }
            case "sp_droplogin":
                return 0;
            case "sp_addsrvrolemember":
                {
                    var login = A("@loginame", 0);
                    var role = A("@rolename", 1);
                    if (login == null || role == null) throw new SqlError(201, "Procedure or function 'sp_addsrvrolemember' expects parameter '@rolename', which was not supplied.");
                    if (!Server.Logins().Contains(login, StringComparer.OrdinalIgnoreCase))
                        throw new SqlError(15007, $"'{login}' is not a valid login or you do not have permission.");
                    Server.AddSrvRoleMember(login, role);
                    return 0;
                }
            case "sp_grantdbaccess":
            case "sp_adduser":
                {
                    var login = A("@loginame", 0) ?? throw new SqlError(201, $"Procedure or function '{name}' expects parameter '@loginame', which was not supplied.");
                    var user = A(name == "sp_adduser" ? "@name_in_db" : "@name_in_db", 1) ?? login;
                    Catalog.GrantDbAccess(login, user);
                    return 0;
                }
            case "sp_revokedbaccess":
            case "sp_dropuser":
                {
                    var user = A("@name_in_db", 0) ?? A("@name", 0);
                    Server.Exec(Conn, "DELETE FROM __tsql_users WHERE name = @n", ("@n", user));
                    return 0;
                }
            case "sp_reset_connection":
                Reset(false);
                return 0;
            case "sp_databases":
                {
                    var cols = new List<OutCol>
                    {
                        new() { Name = "DATABASE_NAME", Type = TypeSpec.Of("nvarchar", 128) },
                        new() { Name = "DATABASE_SIZE", Type = TypeSpec.Of("int") },
                        new() { Name = "REMARKS", Type = TypeSpec.Of("varchar", 254) },
                    };
                    var rows = Server.Databases().Select(d => new object[] { d.Name, File.Exists(d.FileName) ? (int)(new FileInfo(d.FileName).Length / 1024) : 0, null }).ToList();
                    Sink.ResultSet(cols, rows);
                    Sink.Done(rows.Count, CmdSelect, true);
                    return 0;
                }
            case "sp_helptext":
                {
                    var objName = A("@objname", 0);
                    var o = Catalog.Object(objName ?? "");
                    if (o?.Text == null) throw new SqlError(15197, $"There is no text for object '{objName}'.");
                    var cols = new List<OutCol> { new() { Name = "Text", Type = TypeSpec.Of("nvarchar", 255) } };
                    var rows = o.Text.Split('\n').Select(l => new object[] { l + "\n" }).ToList();
                    Sink.ResultSet(cols, rows);
                    Sink.Done(rows.Count, CmdSelect, true);
                    return 0;
                }
            case "sp_rename":
                {
                    var obj = A("@objname", 0); var nn = A("@newname", 1); var kind = A("@objtype", 2)?.ToUpperInvariant();
                    if (obj == null || nn == null) throw new SqlError(15248, "Either the parameter @objname is ambiguous or the claimed @objtype is wrong.");
                    var parts = new Parser(obj).ParseNameSafe() ?? new[] { obj };
                    if (kind == "COLUMN" || parts.Length >= 2 && kind != "OBJECT")
                    {
                        var t = parts[^2]; var c = parts[^1];
                        Raw("ALTER TABLE " + Emitter.Q(t) + " RENAME COLUMN " + Emitter.Q(c) + " TO " + Emitter.Q(nn));
                        Server.Exec(Conn, "UPDATE __tsql_identity SET col = @n WHERE tbl = @t AND col = @c COLLATE NOCASE", ("@n", nn), ("@t", t), ("@c", c));
                    }
                    else
                    {
                        var o = Catalog.Object(parts[^1]) ?? throw new SqlError(15248, "Either the parameter @objname is ambiguous or the claimed @objtype is wrong.");
                        if (o.Kind == "U") Raw("ALTER TABLE " + Emitter.Q(o.Name) + " RENAME TO " + Emitter.Q(nn));
                        else throw new SqlError(15248, "Renaming views and procedures is not supported by this server.");
                        Server.Exec(Conn, "UPDATE __tsql_objects SET name = @n WHERE name = @o", ("@n", nn), ("@o", o.Name));
                        Server.Exec(Conn, "UPDATE __tsql_identity SET tbl = @n WHERE tbl = @o", ("@n", nn), ("@o", o.Name));
                    }
                    Catalog.Invalidate();
                    Sink.Info(15477, "Caution: Changing any part of an object name could break scripts and stored procedures.", 10);
                    return 0;
                }
            case "sp_configure":
            case "sp_dboption":
            case "sp_changedbowner":
            case "sp_defaultdb":
            case "sp_password":
            case "sp_addrolemember":
            case "sp_dropsrvrolemember":
            case "sp_droprolemember":
                return 0;
        }
        return null;
    }

    static List<(string Name, TypeSpec Type, bool Output)> ParseParamDecls(string decl)
    {
        var list = new List<(string, TypeSpec, bool)>();
        if (string.IsNullOrWhiteSpace(decl)) return list;
        // "@p1 nvarchar(4000),@p2 bigint output"
        var p = new Parser("DECLARE " + System.Text.RegularExpressions.Regex.Replace(decl, @"\b(OUTPUT|OUT)\b", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase));
        List<Stmt> st;
        try { st = p.ParseAll(); }
        catch (SqlSyntaxException e) { throw new SqlError(102, e.Message, 15); }
        var outs = System.Text.RegularExpressions.Regex.Matches(decl, @"(@\w+)[^,]*?\b(OUTPUT|OUT)\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            .Select(m => m.Groups[1].Value.ToLowerInvariant()).ToHashSet();
        foreach (var (n, t, _) in ((DeclareStmt)st[0]).Vars) list.Add((n, t, outs.Contains(n)));
        return list;
    }
}
