// Stands in for Microsoft SQL Server (not available on this machine): recursive-descent parser for the T-SQL the clients and the schema send.
using System.Globalization;

namespace SqlServerStandIn.Sql;

public sealed class TryStmt : Stmt { public BlockStmt Try, Catch; }

public sealed class Parser
{
    readonly List<Token> _t;
    readonly string _src;
    int _i;

    static readonly HashSet<string> Reserved = new(StringComparer.OrdinalIgnoreCase)
    {
        "FROM","WHERE","GROUP","ORDER","HAVING","UNION","EXCEPT","INTERSECT","INTO","ON","JOIN","INNER","LEFT","RIGHT","FULL",
        "OUTER","CROSS","AS","AND","OR","NOT","SELECT","INSERT","UPDATE","DELETE","SET","IF","ELSE","BEGIN","END","DECLARE",
        "RETURN","EXEC","EXECUTE","WHEN","THEN","CASE","IS","IN","LIKE","BETWEEN","NULL","WITH","OPTION","FOR","VALUES","PRINT",
        "WHILE","COMMIT","ROLLBACK","CREATE","DROP","ALTER","TRUNCATE","USE","OUTPUT","BACKUP","RESTORE","RAISERROR","THROW",
        "BREAK","CONTINUE","GRANT","DENY","REVOKE","DISTINCT","TOP","ALL","ASC","DESC","BY","APPLY","ESCAPE","COLLATE","OFFSET",
        "FETCH","PIVOT","UNPIVOT","SAVE","WAITFOR","GOTO","DEFAULT","CHECKPOINT","DBCC","MERGE","KILL","REVERT","SETUSER","OPEN",
        "CLOSE","DEALLOCATE","READTEXT","WRITETEXT","UPDATETEXT","BULK","RECONFIGURE","SHUTDOWN"
    };

    public Parser(string src)
    {
        _src = src;
        _t = Lexer.Tokenize(src);
    }

    public static List<Stmt> ParseBatch(string src) => new Parser(src).ParseAll();

    /// <summary>A one-, two- or three-part name such as [dbo].[Sanad], or null when the text is not one.</summary>
    public string[] ParseNameSafe()
    {
        try { var n = MultiPartName(); return AtEnd ? n : null; }
        catch (SqlSyntaxException) { return null; }
    }

    Token P => _t[_i];
    Token PeekAt(int k) => _t[Math.Min(_i + k, _t.Count - 1)];
    Token Next() => _t[_i++];
    bool AtEnd => P.Kind == Tk.End;

    SqlSyntaxException Err(string msg = null)
    {
        var near = P.Kind == Tk.End ? "the end of the batch" : "'" + P.Text + "'";
        return new SqlSyntaxException(msg ?? (P.Kind == Tk.End ? "Incorrect syntax near the end of the batch." : $"Incorrect syntax near {near}."));
    }

    bool Accept(string word) { if (P.Is(word)) { _i++; return true; } return false; }
    bool AcceptOp(string op) { if (P.IsOp(op)) { _i++; return true; } return false; }
    void Expect(string word) { if (!Accept(word)) throw Err(); }
    void ExpectOp(string op) { if (!AcceptOp(op)) throw Err(); }

    string Ident()
    {
        if (P.Kind == Tk.Ident) return Next().Text;
        throw Err();
    }

    string[] MultiPartName()
    {
        var parts = new List<string> { Ident() };
        while (P.IsOp("."))
        {
            _i++;
            if (P.IsOp(".")) { parts.Add(""); continue; }  // master..sysdatabases
            parts.Add(Ident());
        }
        return parts.ToArray();
    }

    // ================= statements =================
    public List<Stmt> ParseAll()
    {
        var list = new List<Stmt>();
        while (true)
        {
            while (AcceptOp(";")) { }
            if (AtEnd) break;
            if (list.Count == 0 && P.Kind == Tk.Ident && (P.Quoted || !Reserved.Contains(P.Text)))
            {
                // a batch that begins with a procedure name runs it: "sp_who" or "MyProc 1, 'a'"
                list.Add(ParseExecBody(_i));
                continue;
            }
            list.Add(ParseStatement());
        }
        return list;
    }

    static bool IsStatementStart(Token t) => t.Kind == Tk.Ident && !t.Quoted && (Reserved.Contains(t.Text) || t.Is("SAVE"));

    Stmt ParseStatement()
    {
        int start = P.Pos;
        var s = ParseStatementInner();
        s.Pos = start;
        s.EndPos = _t[Math.Max(_i - 1, 0)].EndPos;
        AcceptOp(";");
        return s;
    }

    Stmt ParseStatementInner()
    {
        var t = P;
        if (t.IsOp("(") ) { var q = ParseQueryExpr(); return new SelectStmt { Q = q }; }
        if (t.Kind != Tk.Ident || t.Quoted) throw Err();
        switch (t.Text.ToUpperInvariant())
        {
            case "SELECT": return new SelectStmt { Q = ParseQueryExpr() };
            case "WITH": return ParseWith();
            case "INSERT": return ParseInsert(null);
            case "UPDATE": return ParseUpdate(null);
            case "DELETE": return ParseDelete(null);
            case "CREATE": return ParseCreate(false);
            case "ALTER":
                if (PeekAt(1).Is("TABLE")) return ParseAlterTable();
                return ParseCreate(true);
            case "DROP": return ParseDrop();
            case "IF": return ParseIf();
            case "BEGIN": return ParseBegin();
            case "WHILE":
                {
                    _i++;
                    var c = ParseExpr();
                    var body = ParseStatement();
                    return new WhileStmt { Cond = c, Body = body };
                }
            case "DECLARE": return ParseDeclare();
            case "SET": return ParseSet();
            case "RETURN":
                {
                    _i++;
                    Expr v = null;
                    if (!AtEnd && !P.IsOp(";") && !(P.Kind == Tk.Ident && IsStatementStart(P) && !P.Is("NULL") && !P.Is("CASE") && !P.Is("NOT") && !P.Is("SELECT")) && !P.Is("END") && !P.Is("ELSE"))
                        v = ParseExpr();
                    else if (P.IsOp("(") || P.Is("SELECT")) v = ParseExpr();
                    return new ReturnStmt { Value = v };
                }
            case "EXEC":
            case "EXECUTE":
                _i++;
                return ParseExecBody(_i);
            case "PRINT": _i++; return new PrintStmt { Value = ParseExpr() };
            case "RAISERROR":
                {
                    _i++;
                    var r = new RaiseErrorStmt();
                    ExpectOp("(");
                    r.Args.Add(ParseExpr());
                    while (AcceptOp(",")) r.Args.Add(ParseExpr());
                    ExpectOp(")");
                    if (Accept("WITH")) { Ident(); while (AcceptOp(",")) Ident(); }
                    return r;
                }
            case "THROW":
                {
                    _i++;
                    var r = new RaiseErrorStmt { IsThrow = true };
                    if (!AtEnd && !P.IsOp(";") && !P.Is("END"))
                    {
                        r.Args.Add(ParseExpr()); ExpectOp(","); r.Args.Add(ParseExpr()); ExpectOp(","); r.Args.Add(ParseExpr());
                    }
                    return r;
                }
            case "COMMIT":
                _i++; if (Accept("TRAN") || Accept("TRANSACTION") || Accept("WORK")) { if (P.Kind == Tk.Ident && !IsStatementStart(P) || P.Kind == Tk.Variable) _i++; }
                return new TransStmt { Kind = "COMMIT" };
            case "ROLLBACK":
                _i++; if (Accept("TRAN") || Accept("TRANSACTION") || Accept("WORK")) { if (P.Kind == Tk.Ident && !IsStatementStart(P) || P.Kind == Tk.Variable) _i++; }
                return new TransStmt { Kind = "ROLLBACK" };
            case "SAVE":
                _i++; if (!Accept("TRAN")) Expect("TRANSACTION"); _i++;
                return new TransStmt { Kind = "SAVE" };
            case "USE": _i++; return new UseStmt { Db = Ident() };
            case "TRUNCATE": _i++; Expect("TABLE"); return new TruncateStmt { Table = MultiPartName() };
            case "BACKUP": return ParseBackup();
            case "RESTORE": return ParseRestore();
            case "BREAK": _i++; return new BreakStmt();
            case "CONTINUE": _i++; return new ContinueStmt();
            case "GRANT":
            case "DENY":
            case "REVOKE":
            case "CHECKPOINT":
            case "RECONFIGURE":
                _i++;
                SkipToStatementEnd();
                return new NoopStmt();
        }
        throw Err();
    }

    void SkipToStatementEnd()
    {
        int depth = 0;
        while (!AtEnd)
        {
            if (P.IsOp("(")) depth++;
            else if (P.IsOp(")")) depth--;
            else if (depth == 0 && (P.IsOp(";") || P.Kind == Tk.Ident && !P.Quoted && IsStatementStart(P) && !P.Is("ON") && !P.Is("TO") && !P.Is("TABLE") && !P.Is("EXEC") && !P.Is("EXECUTE") && !P.Is("SELECT") && !P.Is("INSERT") && !P.Is("UPDATE") && !P.Is("DELETE") && !P.Is("ALL") && !P.Is("WITH"))) break;
            _i++;
        }
    }

    Stmt ParseWith()
    {
        _i++; // WITH
        var ctes = new List<(string, List<string>, QueryExpr)>();
        do
        {
            var name = Ident();
            List<string> cols = null;
            if (AcceptOp("(")) { cols = new List<string> { Ident() }; while (AcceptOp(",")) cols.Add(Ident()); ExpectOp(")"); }
            Expect("AS");
            ExpectOp("(");
            var q = ParseQueryExpr();
            ExpectOp(")");
            ctes.Add((name, cols, q));
        } while (AcceptOp(","));
        if (P.Is("SELECT") || P.IsOp("(")) return new SelectStmt { Q = ParseQueryExpr(), Ctes = ctes };
        if (P.Is("INSERT")) return ParseInsert(ctes);
        if (P.Is("UPDATE")) return ParseUpdate(ctes);
        if (P.Is("DELETE")) return ParseDelete(ctes);
        throw Err();
    }

    Stmt ParseBegin()
    {
        _i++; // BEGIN
        if (Accept("TRAN") || Accept("TRANSACTION"))
        {
            if (P.Kind == Tk.Ident && !IsStatementStart(P) || P.Kind == Tk.Variable) _i++;
            if (Accept("WITH")) { Ident(); if (P.Kind == Tk.String) _i++; }
            return new TransStmt { Kind = "BEGIN" };
        }
        if (Accept("DISTRIBUTED")) { if (!Accept("TRAN")) Expect("TRANSACTION"); return new TransStmt { Kind = "BEGIN" }; }
        if (Accept("TRY"))
        {
            var tryB = new BlockStmt();
            while (!(P.Is("END") && PeekAt(1).Is("TRY"))) { if (AtEnd) throw Err(); while (AcceptOp(";")) { } if (P.Is("END") && PeekAt(1).Is("TRY")) break; tryB.Body.Add(ParseStatement()); }
            _i += 2;
            AcceptOp(";");
            Expect("BEGIN"); Expect("CATCH");
            var catchB = new BlockStmt();
            while (!(P.Is("END") && PeekAt(1).Is("CATCH"))) { if (AtEnd) throw Err(); while (AcceptOp(";")) { } if (P.Is("END") && PeekAt(1).Is("CATCH")) break; catchB.Body.Add(ParseStatement()); }
            _i += 2;
            return new TryStmt { Try = tryB, Catch = catchB };
        }
        var b = new BlockStmt();
        while (true)
        {
            while (AcceptOp(";")) { }
            if (Accept("END")) break;
            if (AtEnd) throw Err();
            b.Body.Add(ParseStatement());
        }
        return b;
    }

    Stmt ParseIf()
    {
        _i++;
        var cond = ParseExpr();
        var then = ParseStatement();
        Stmt els = null;
        while (AcceptOp(";")) { }
        if (Accept("ELSE")) els = ParseStatement();
        return new IfStmt { Cond = cond, Then = then, Else = els };
    }

    Stmt ParseDeclare()
    {
        _i++;
        var d = new DeclareStmt();
        do
        {
            if (P.Kind != Tk.Variable) throw Err();
            var name = Next().Text.ToLowerInvariant();
            Accept("AS");
            if (P.Is("TABLE")) throw new SqlSyntaxException("Table variables are not supported by this server.");
            if (P.Is("CURSOR")) throw new SqlSyntaxException("Cursors are not supported by this server.");
            var type = ParseType();
            Expr init = null;
            if (AcceptOp("=")) init = ParseExpr();
            d.Vars.Add((name, type, init));
        } while (AcceptOp(","));
        return d;
    }

    Stmt ParseSet()
    {
        _i++;
        if (P.Kind == Tk.Variable)
        {
            var name = Next().Text.ToLowerInvariant();
            string op = P.Text;
            if (!(P.Kind == Tk.Op && op is "=" or "+=" or "-=" or "*=" or "/=")) throw Err();
            _i++;
            return new SetVarStmt { Name = name, Op = op, Value = ParseExpr() };
        }
        var s = new SetOptionStmt();
        if (P.Is("IDENTITY_INSERT"))
        {
            _i++;
            s.Words.Add("IDENTITY_INSERT");
            s.Table = MultiPartName();
            s.Words.Add(Ident().ToUpperInvariant());
            return s;
        }
        if (P.Is("TRANSACTION"))
        {
            while (!AtEnd && !P.IsOp(";") && (P.Is("TRANSACTION") || P.Is("ISOLATION") || P.Is("LEVEL") || P.Is("READ") || P.Is("COMMITTED") || P.Is("UNCOMMITTED") || P.Is("REPEATABLE") || P.Is("SERIALIZABLE") || P.Is("SNAPSHOT"))) _i++;
            s.Words.Add("TRANSACTION");
            return s;
        }
        // SET NOCOUNT ON | SET ANSI_NULLS, QUOTED_IDENTIFIER ON | SET DATEFORMAT ymd | SET ROWCOUNT 0 | SET LANGUAGE us_english
        while (!AtEnd && !P.IsOp(";"))
        {
            if (P.Kind == Tk.Ident && !P.Quoted && (P.Is("ON") || P.Is("OFF"))) { s.Words.Add(Next().Text.ToUpperInvariant()); break; }
            if (P.IsOp(",")) { _i++; continue; }
            if (P.Kind == Tk.Ident || P.Kind == Tk.Number || P.Kind == Tk.String || P.Kind == Tk.Variable)
            {
                if (s.Words.Count > 0 && P.Kind == Tk.Ident && IsStatementStart(P)) break;
                s.Words.Add(Next().Text.ToUpperInvariant());
                if (s.Words.Count >= 2 && (s.Words[0] is "DATEFORMAT" or "ROWCOUNT" or "LANGUAGE" or "DATEFIRST" or "LOCK_TIMEOUT" or "TEXTSIZE" or "DEADLOCK_PRIORITY")) break;
                continue;
            }
            break;
        }
        return s;
    }

    ExecStmt ParseExecBody(int _)
    {
        var e = new ExecStmt();
        if (P.Kind == Tk.Variable && PeekAt(1).IsOp("="))
        {
            e.ReturnVar = Next().Text.ToLowerInvariant();
            _i++;
        }
        if (P.IsOp("("))
        {
            _i++;
            e.Dynamic = ParseExpr();
            ExpectOp(")");
            return e;
        }
        if (P.Kind == Tk.Variable) { e.Dynamic = new VarRef { Name = Next().Text.ToLowerInvariant() }; e.Proc = null; /* EXEC @procname */ }
        else e.Proc = MultiPartName();
        if (e.Dynamic != null) { var v = e.Dynamic; e.Dynamic = null; e.Proc = new[] { "@" }; e.Args.Add(new ExecArg { Name = "@__procname", Value = v }); }
        // arguments
        if (AtEnd || P.IsOp(";") || (P.Kind == Tk.Ident && !P.Quoted && IsStatementStart(P) && !P.Is("DEFAULT") && !P.Is("NULL"))) return e;
        do
        {
            var a = new ExecArg();
            if (P.Kind == Tk.Variable && PeekAt(1).IsOp("="))
            {
                a.Name = Next().Text.ToLowerInvariant();
                _i++;
            }
            if (Accept("DEFAULT")) a.Default = true;
            else if (P.Kind == Tk.Ident && !P.Is("NULL") && !PeekAt(1).IsOp("(") && !PeekAt(1).IsOp("."))
                a.Value = new Lit { V = Next().Text, Unicode = true };   // bare word = string (EXEC sp_detach_db Fars)
            else a.Value = ParseExpr();
            if (Accept("OUTPUT") || Accept("OUT")) a.Output = true;
            e.Args.Add(a);
        } while (AcceptOp(","));
        if (Accept("WITH")) { Ident(); while (AcceptOp(",")) Ident(); }
        return e;
    }

    Stmt ParseBackup()
    {
        _i++;
        if (!Accept("DATABASE")) throw Err("BACKUP LOG is not supported by this server.");
        var b = new BackupStmt { Db = P.Kind == Tk.Variable ? Next().Text : Ident() };
        Expect("TO");
        Expect("DISK");
        ExpectOp("=");
        b.Disk = ParsePrimary();
        if (Accept("WITH")) SkipOptions();
        return b;
    }

    void SkipOptions()
    {
        // WITH INIT, NAME = N'x', STATS = 10, MOVE 'a' TO 'b' ...
        while (!AtEnd && !P.IsOp(";") && !(P.Kind == Tk.Ident && IsStatementStart(P) && !P.Is("TO") && !P.Is("FILE")))
            _i++;
    }

    Stmt ParseRestore()
    {
        _i++;
        var r = new RestoreStmt();
        if (Accept("FILELISTONLY")) r.Kind = "FILELISTONLY";
        else if (Accept("HEADERONLY")) r.Kind = "HEADERONLY";
        else if (Accept("VERIFYONLY")) r.Kind = "VERIFYONLY";
        else if (Accept("DATABASE")) { r.Kind = "DATABASE"; r.Db = Ident(); }
        else throw Err();
        Expect("FROM");
        Expect("DISK");
        ExpectOp("=");
        r.Disk = ParsePrimary();
        if (Accept("WITH"))
        {
            while (!AtEnd && !P.IsOp(";"))
            {
                if (Accept("MOVE"))
                {
                    var l = ParsePrimary();
                    Expect("TO");
                    var ph = ParsePrimary();
                    r.Moves.Add((l, ph));
                }
                else if (Accept("REPLACE")) r.Replace = true;
                else if (P.Kind == Tk.Ident && IsStatementStart(P) && !P.Is("FILE")) break;
                else if (AcceptOp(",")) { }
                else { _i++; if (AcceptOp("=")) ParsePrimary(); }
            }
        }
        return r;
    }

    // ---------- DML ----------
    Stmt ParseInsert(List<(string, List<string>, QueryExpr)> ctes)
    {
        _i++;
        var s = new InsertStmt { Ctes = ctes };
        Accept("INTO");
        s.Table = MultiPartName();
        if (Accept("WITH")) { ExpectOp("("); while (!AcceptOp(")")) _i++; }
        if (P.IsOp("(") && !(PeekAt(1).Is("SELECT")))
        {
            _i++;
            s.Columns = new List<string> { Ident() };
            while (AcceptOp(",")) s.Columns.Add(Ident());
            ExpectOp(")");
        }
        if (Accept("VALUES"))
        {
            s.Values = new List<List<Expr>>();
            do
            {
                ExpectOp("(");
                var row = new List<Expr>();
                if (!P.IsOp(")"))
                {
                    do { row.Add(Accept("DEFAULT") ? new FuncCall { Name = "__default" } : ParseExpr()); } while (AcceptOp(","));
                }
                ExpectOp(")");
                s.Values.Add(row);
            } while (AcceptOp(","));
        }
        else if (Accept("DEFAULT")) { Expect("VALUES"); s.DefaultValues = true; }
        else if (P.Is("SELECT") || P.IsOp("(") || P.Is("WITH")) s.Select = ParseQueryExpr();
        else if (Accept("EXEC") || Accept("EXECUTE")) s.Exec = ParseExecBody(_i);
        else throw Err();
        return s;
    }

    Stmt ParseUpdate(List<(string, List<string>, QueryExpr)> ctes)
    {
        _i++;
        var s = new UpdateStmt { Ctes = ctes };
        if (Accept("TOP")) { ExpectOp("("); s.Top = ParseExpr(); ExpectOp(")"); }
        s.Target = MultiPartName();
        if (Accept("WITH")) { ExpectOp("("); while (!AcceptOp(")")) _i++; }
        Expect("SET");
        do
        {
            Expr target;
            if (P.Kind == Tk.Variable) target = new VarRef { Name = Next().Text.ToLowerInvariant() };
            else target = new ColRef { Parts = MultiPartName() };
            var op = P.Text;
            if (!(P.Kind == Tk.Op && op is "=" or "+=" or "-=" or "*=" or "/=")) throw Err();
            _i++;
            Expr val = Accept("DEFAULT") ? new FuncCall { Name = "__default" } : ParseExpr();
            s.Sets.Add((target, op, val));
        } while (AcceptOp(","));
        if (Accept("FROM")) s.From = ParseFromList();
        if (Accept("WHERE")) s.Where = ParseExpr();
        if (Accept("OPTION")) { ExpectOp("("); while (!AcceptOp(")")) _i++; }
        return s;
    }

    Stmt ParseDelete(List<(string, List<string>, QueryExpr)> ctes)
    {
        _i++;
        var s = new DeleteStmt { Ctes = ctes };
        if (Accept("TOP")) { ExpectOp("("); s.Top = ParseExpr(); ExpectOp(")"); }
        Accept("FROM");
        s.Target = MultiPartName();
        if (Accept("WITH")) { ExpectOp("("); while (!AcceptOp(")")) _i++; }
        if (Accept("FROM")) s.From = ParseFromList();
        else if (P.Kind == Tk.Ident && !P.Quoted && !IsStatementStart(P)) { /* DELETE FROM t alias ... (not valid T-SQL) */ }
        if (Accept("WHERE")) s.Where = ParseExpr();
        if (Accept("OPTION")) { ExpectOp("("); while (!AcceptOp(")")) _i++; }
        return s;
    }

    // ---------- DDL ----------
    Stmt ParseCreate(bool alter)
    {
        int start = P.Pos;
        _i++;
        bool orAlter = false;
        if (!alter && Accept("OR")) { Expect("ALTER"); orAlter = true; }
        if (Accept("TABLE")) return ParseCreateTable();
        if (Accept("VIEW"))
        {
            var v = new CreateViewStmt { Name = MultiPartName(), OrAlter = orAlter || alter };
            if (AcceptOp("(")) { v.ColumnNames = new List<string> { Ident() }; while (AcceptOp(",")) v.ColumnNames.Add(Ident()); ExpectOp(")"); }
            if (Accept("WITH")) { Ident(); while (AcceptOp(",")) Ident(); }
            Expect("AS");
            if (P.Is("WITH")) throw Err("Common table expressions in views are not supported by this server.");
            v.Q = ParseQueryExpr();
            if (Accept("WITH")) { Expect("CHECK"); Expect("OPTION"); }
            v.Text = _src.Substring(start, _t[_i - 1].EndPos - start);
            if (alter) v.Text = "CREATE" + v.Text.Substring(5);
            return v;
        }
        if (Accept("PROCEDURE") || Accept("PROC"))
        {
            var p = new CreateProcStmt { Name = MultiPartName(), OrAlter = orAlter || alter };
            if (P.IsOp(";") && PeekAt(1).Kind == Tk.Number) { _i += 2; }
            bool paren = AcceptOp("(");
            if (P.Kind == Tk.Variable)
            {
                do
                {
                    var pd = new ParamDef { Name = Next().Text.ToLowerInvariant() };
                    Accept("AS");
                    pd.Type = ParseType();
                    if (Accept("VARYING")) { }
                    if (AcceptOp("=")) pd.Default = ParseExpr();
                    if (Accept("OUTPUT") || Accept("OUT")) pd.Output = true;
                    Accept("READONLY");
                    p.Params.Add(pd);
                } while (AcceptOp(","));
            }
            if (paren) ExpectOp(")");
            if (Accept("WITH")) { do { if (Accept("EXECUTE") || Accept("EXEC")) { Expect("AS"); _i++; } else Ident(); } while (AcceptOp(",")); }
            Accept("FOR"); Accept("REPLICATION");
            Expect("AS");
            p.Body = new List<Stmt>();
            while (true)
            {
                while (AcceptOp(";")) { }
                if (AtEnd) break;
                p.Body.Add(ParseStatement());
            }
            p.Text = _src.Substring(start);
            if (alter) p.Text = "CREATE" + p.Text.Substring(5);
            return p;
        }
        if (Accept("FUNCTION"))
        {
            var f = new CreateFunctionStmt { Name = MultiPartName(), OrAlter = orAlter || alter };
            ExpectOp("(");
            if (P.Kind == Tk.Variable)
            {
                do
                {
                    var pd = new ParamDef { Name = Next().Text.ToLowerInvariant() };
                    Accept("AS");
                    pd.Type = ParseType();
                    if (AcceptOp("=")) pd.Default = ParseExpr();
                    Accept("READONLY");
                    f.Params.Add(pd);
                } while (AcceptOp(","));
            }
            ExpectOp(")");
            Expect("RETURNS");
            if (P.Is("TABLE")) throw Err("Table-valued functions are not supported by this server.");
            f.Returns = ParseType();
            if (Accept("WITH")) { Ident(); while (AcceptOp(",")) Ident(); }
            Expect("AS");
            if (P.Is("BEGIN"))
            {
                var b = (BlockStmt)ParseBegin();
                f.Body = b.Body;
            }
            else { Expect("RETURN"); f.ReturnExpr = ParseExpr(); }
            f.Text = _src.Substring(start, _t[_i - 1].EndPos - start);
            if (alter) f.Text = "CREATE" + f.Text.Substring(5);
            return f;
        }
        bool unique = Accept("UNIQUE");
        Accept("CLUSTERED"); Accept("NONCLUSTERED");
        if (Accept("INDEX"))
        {
            var ix = new CreateIndexStmt { Unique = unique, Name = Ident() };
            Expect("ON");
            ix.Table = MultiPartName();
            ExpectOp("(");
            do { ix.Columns.Add(Ident()); if (!Accept("ASC")) Accept("DESC"); } while (AcceptOp(","));
            ExpectOp(")");
            if (Accept("INCLUDE")) { ExpectOp("("); while (!AcceptOp(")")) _i++; }
            if (Accept("WHERE")) ParseExpr();
            if (Accept("WITH")) { ExpectOp("("); int d = 1; while (d > 0 && !AtEnd) { if (P.IsOp("(")) d++; if (P.IsOp(")")) d--; _i++; } }
            if (Accept("ON")) { Ident(); }
            return ix;
        }
        if (Accept("DATABASE"))
        {
            var cd = new CreateDatabaseStmt { Db = Ident() };
            while (!AtEnd && !P.IsOp(";"))
            {
                if (P.Is("FILENAME")) { _i++; ExpectOp("="); cd.Files.Add(ParsePrimary()); continue; }
                if (P.Is("ATTACH")) cd.ForAttach = true;
                if (P.Kind == Tk.Ident && IsStatementStart(P) && !P.Is("ON") && !P.Is("FOR")) break;
                _i++;
            }
            return cd;
        }
        if (Accept("LOGIN") || Accept("USER") || Accept("SCHEMA") || Accept("ROLE") || Accept("STATISTICS") || Accept("TRIGGER") || Accept("TYPE") || Accept("SYNONYM"))
        {
            var kw = _t[_i - 1].Text.ToUpperInvariant();
            if (kw == "TRIGGER") throw Err("Triggers are not supported by this server.");
            if (kw == "TYPE") throw Err("User-defined types are not supported by this server.");
            SkipToStatementEnd();
            return new NoopStmt();
        }
        throw Err();
    }

    Stmt ParseCreateTable()
    {
        var ct = new CreateTableStmt { Name = MultiPartName() };
        ExpectOp("(");
        while (true)
        {
            if (P.Is("CONSTRAINT") || P.Is("PRIMARY") || P.Is("UNIQUE") || P.Is("FOREIGN") || P.Is("CHECK") || P.Is("INDEX"))
            {
                var tc = ParseTableConstraint();
                if (tc != null) ct.Constraints.Add(tc);
            }
            else ct.Columns.Add(ParseColumnDef());
            if (AcceptOp(",")) { if (P.IsOp(")")) { _i++; break; } continue; }
            ExpectOp(")");
            break;
        }
        SkipTableOptions();
        return ct;
    }

    void SkipTableOptions()
    {
        while (true)
        {
            if (Accept("ON")) { if (P.Kind == Tk.Ident) _i++; if (AcceptOp("(")) { while (!AcceptOp(")")) _i++; } continue; }
            if (Accept("TEXTIMAGE_ON")) { _i++; continue; }
            if (P.Is("WITH") && PeekAt(1).IsOp("(")) { _i += 2; int d = 1; while (d > 0 && !AtEnd) { if (P.IsOp("(")) d++; if (P.IsOp(")")) d--; _i++; } continue; }
            break;
        }
    }

    TableConstraint ParseTableConstraint()
    {
        var tc = new TableConstraint();
        if (Accept("CONSTRAINT")) tc.Name = Ident();
        if (Accept("PRIMARY")) { Expect("KEY"); tc.Kind = "PRIMARY KEY"; }
        else if (Accept("UNIQUE")) tc.Kind = "UNIQUE";
        else if (Accept("FOREIGN")) { Expect("KEY"); tc.Kind = "FOREIGN KEY"; }
        else if (Accept("CHECK")) { tc.Kind = "CHECK"; ExpectOp("("); tc.Check = ParseExpr(); ExpectOp(")"); return tc; }
        else if (Accept("DEFAULT")) { tc.Kind = "DEFAULT"; tc.Default = ParseDefaultExpr(); Expect("FOR"); tc.ForColumn = Ident(); return tc; }
        else if (Accept("INDEX")) { Ident(); Accept("UNIQUE"); Accept("CLUSTERED"); Accept("NONCLUSTERED"); ExpectOp("("); while (!AcceptOp(")")) _i++; return null; }
        else throw Err();
        Accept("CLUSTERED"); Accept("NONCLUSTERED");
        ExpectOp("(");
        do { tc.Columns.Add(Ident()); if (!Accept("ASC")) Accept("DESC"); } while (AcceptOp(","));
        ExpectOp(")");
        if (tc.Kind == "FOREIGN KEY")
        {
            Expect("REFERENCES");
            tc.RefTable = MultiPartName();
            if (AcceptOp("(")) { do tc.RefColumns.Add(Ident()); while (AcceptOp(",")); ExpectOp(")"); }
            ParseRefActions(out tc.OnDelete, out tc.OnUpdate);
        }
        if (P.Is("WITH") && PeekAt(1).IsOp("(")) { _i += 2; int d = 1; while (d > 0 && !AtEnd) { if (P.IsOp("(")) d++; if (P.IsOp(")")) d--; _i++; } }
        if (Accept("ON")) { _i++; }
        return tc;
    }

    void ParseRefActions(out string onDelete, out string onUpdate)
    {
        onDelete = onUpdate = null;
        while (P.Is("ON") && (PeekAt(1).Is("DELETE") || PeekAt(1).Is("UPDATE")))
        {
            _i++;
            bool del = Next().Is("DELETE");
            string act;
            if (Accept("CASCADE")) act = "CASCADE";
            else if (Accept("NO")) { Expect("ACTION"); act = "NO ACTION"; }
            else { Expect("SET"); act = Accept("NULL") ? "SET NULL" : (Expect2("DEFAULT"), "SET DEFAULT").Item2; }
            if (del) onDelete = act; else onUpdate = act;
        }
        Accept("NOT"); Accept("FOR"); Accept("REPLICATION");
    }

    (bool, string) Expect2(string w) { Expect(w); return (true, w); }

    Expr ParseDefaultExpr()
    {
        // DEFAULT ((0)) / DEFAULT (N'') / DEFAULT 0 / DEFAULT getdate()
        return ParseUnary();
    }

    ColumnDef ParseColumnDef()
    {
        var c = new ColumnDef { Name = Ident() };
        if (Accept("AS")) { c.Computed = ParseExpr(); Accept("PERSISTED"); return c; }
        c.Type = ParseType();
        while (true)
        {
            if (Accept("NULL")) { c.Nullable = true; continue; }
            if (P.Is("NOT") && PeekAt(1).Is("NULL")) { _i += 2; c.Nullable = false; continue; }
            if (Accept("IDENTITY"))
            {
                c.Identity = true;
                if (AcceptOp("(")) { c.Seed = (long)ToLong(ParseExpr()); ExpectOp(","); c.Increment = (long)ToLong(ParseExpr()); ExpectOp(")"); }
                continue;
            }
            if (Accept("CONSTRAINT")) { Ident(); continue; }
            if (Accept("DEFAULT")) { c.Default = ParseDefaultExpr(); continue; }
            if (Accept("PRIMARY")) { Expect("KEY"); c.PrimaryKey = true; Accept("CLUSTERED"); Accept("NONCLUSTERED"); if (Accept("ASC") || Accept("DESC")) { } SkipIndexWith(); continue; }
            if (Accept("UNIQUE")) { c.Unique = true; Accept("CLUSTERED"); Accept("NONCLUSTERED"); SkipIndexWith(); continue; }
            if (Accept("CHECK")) { ExpectOp("("); c.Check = ParseExpr(); ExpectOp(")"); continue; }
            if (Accept("FOREIGN")) { Expect("KEY"); }
            if (Accept("REFERENCES"))
            {
                var t = MultiPartName();
                var cols = new List<string>();
                if (AcceptOp("(")) { do cols.Add(Ident()); while (AcceptOp(",")); ExpectOp(")"); }
                ParseRefActions(out var od, out var ou);
                c.References = (t, cols, od, ou);
                continue;
            }
            if (Accept("COLLATE")) { Ident(); continue; }
            if (Accept("ROWGUIDCOL") || Accept("SPARSE") || Accept("FILESTREAM")) continue;
            if (P.Is("NOT") && PeekAt(1).Is("FOR")) { _i += 3; continue; }
            break;
        }
        return c;
    }

    void SkipIndexWith()
    {
        if (P.Is("WITH") && PeekAt(1).IsOp("(")) { _i += 2; int d = 1; while (d > 0 && !AtEnd) { if (P.IsOp("(")) d++; if (P.IsOp(")")) d--; _i++; } }
        if (P.Is("ON") && PeekAt(1).Kind == Tk.Ident && !PeekAt(1).Is("DELETE") && !PeekAt(1).Is("UPDATE")) _i += 2;
    }

    static decimal ToLong(Expr e) => e switch
    {
        Lit { V: long l } => l,
        Lit { V: decimal d } => d,
        Unary { Op: "-", E: Lit { V: long l2 } } => -l2,
        _ => throw new SqlSyntaxException("Incorrect syntax near 'IDENTITY'.")
    };

    public TypeSpec ParseType() => ParseType(1);

    /// <summary>defaultLength: the length of a character type written without one (1 in declarations, 30 in CAST/CONVERT).</summary>
    public TypeSpec ParseType(int defaultLength)
    {
        var parts = MultiPartName();
        var name = parts[^1];
        // two-word types
        if (name.Equals("double", StringComparison.OrdinalIgnoreCase) && Accept("PRECISION")) name = "float";
        if (name.Equals("national", StringComparison.OrdinalIgnoreCase)) { var w = Ident(); if (Accept("VARYING")) name = "nvarchar"; else name = w.Equals("text", StringComparison.OrdinalIgnoreCase) ? "ntext" : "nchar"; }
        if ((name.Equals("char", StringComparison.OrdinalIgnoreCase) || name.Equals("character", StringComparison.OrdinalIgnoreCase)) && Accept("VARYING")) name = "varchar";
        if (!TypeSpec.Known.Contains(name) && !name.Equals("integer", StringComparison.OrdinalIgnoreCase) && !name.Equals("dec", StringComparison.OrdinalIgnoreCase) && !name.Equals("character", StringComparison.OrdinalIgnoreCase))
            throw new SqlSyntaxException($"Column, parameter, or variable: Cannot find data type {name}.");
        var text = name;
        if (AcceptOp("("))
        {
            var a = P.Is("max") ? (Next().Text) : Next().Text;
            text += "(" + a;
            if (AcceptOp(",")) text += "," + Next().Text;
            ExpectOp(")");
            text += ")";
        }
        if (name.Equals("character", StringComparison.OrdinalIgnoreCase)) text = "char" + text.Substring(9);
        var ts = TypeSpec.Parse(text);
        if (ts.Name is "nvarchar" or "varchar" or "nchar" or "char" or "varbinary" or "binary" && ts.Length < 0) ts.Length = defaultLength;
        return ts;
    }

    // ================= queries =================
    public QueryExpr ParseQueryExpr()
    {
        var q = new QueryExpr { First = ParseSelectCoreOrParen() };
        while (true)
        {
            string op = null;
            if (Accept("UNION")) op = Accept("ALL") ? "UNION ALL" : "UNION";
            else if (Accept("EXCEPT")) op = "EXCEPT";
            else if (Accept("INTERSECT")) op = "INTERSECT";
            if (op == null) break;
            q.Rest.Add((op, ParseSelectCoreOrParen()));
        }
        if (Accept("ORDER"))
        {
            Expect("BY");
            do
            {
                var oi = new OrderItem { E = ParseExpr() };
                if (Accept("DESC")) oi.Desc = true; else Accept("ASC");
                q.OrderBy.Add(oi);
            } while (AcceptOp(","));
            if (Accept("OFFSET"))
            {
                q.Offset = ParseExpr(); if (!Accept("ROWS")) Accept("ROW");
                if (Accept("FETCH")) { if (!Accept("NEXT")) Expect("FIRST"); q.Fetch = ParseExpr(); if (!Accept("ROWS")) Accept("ROW"); Expect("ONLY"); }
            }
        }
        if (P.Is("FOR") && (PeekAt(1).Is("XML") || PeekAt(1).Is("JSON"))) throw Err("FOR XML / FOR JSON is not supported by this server.");
        if (Accept("OPTION")) { ExpectOp("("); int d = 1; while (d > 0 && !AtEnd) { if (P.IsOp("(")) d++; if (P.IsOp(")")) d--; _i++; } }
        return q;
    }

    SelectCore ParseSelectCoreOrParen()
    {
        if (P.IsOp("("))
        {
            // ( SELECT ... ) as a union member: keep it as a derived table selecting *
            _i++;
            var inner = ParseQueryExpr();
            ExpectOp(")");
            if (inner.Rest.Count == 0 && inner.OrderBy.Count == 0) return inner.First;
            var core = new SelectCore();
            core.Items.Add(new SelectItem { E = new StarExpr() });
            core.From.Add(new DerivedTable { Q = inner, Alias = "__u" + _i });
            return core;
        }
        return ParseSelectCore();
    }

    SelectCore ParseSelectCore()
    {
        Expect("SELECT");
        var c = new SelectCore();
        if (Accept("DISTINCT")) c.Distinct = true; else Accept("ALL");
        if (Accept("TOP"))
        {
            if (AcceptOp("(")) { c.Top = ParseExpr(); ExpectOp(")"); }
            else c.Top = ParsePrimary();
            if (Accept("PERCENT")) c.TopPercent = true;
            if (Accept("WITH")) Expect("TIES");
        }
        do c.Items.Add(ParseSelectItem()); while (AcceptOp(","));
        if (Accept("INTO")) c.Into = MultiPartName();
        if (Accept("FROM")) c.From = ParseFromList();
        if (Accept("WHERE")) c.Where = ParseExpr();
        if (Accept("GROUP"))
        {
            Expect("BY");
            Accept("ALL");
            do c.GroupBy.Add(ParseExpr()); while (AcceptOp(","));
        }
        if (Accept("HAVING")) c.Having = ParseExpr();
        return c;
    }

    SelectItem ParseSelectItem()
    {
        // @v = expr
        if (P.Kind == Tk.Variable && PeekAt(1).Kind == Tk.Op && PeekAt(1).Text is "=" or "+=" or "-=")
        {
            var v = Next().Text.ToLowerInvariant();
            var op = Next().Text;
            var e0 = ParseExpr();
            if (op != "=") e0 = new Bin { Op = op.Substring(0, 1), L = new VarRef { Name = v }, R = e0 };
            return new SelectItem { AssignVar = v, E = e0 };
        }
        if (P.IsOp("*")) { _i++; return new SelectItem { E = new StarExpr() }; }
        if (P.Kind == Tk.Ident && PeekAt(1).IsOp(".") && PeekAt(2).IsOp("*")) { var q = Next().Text; _i += 2; return new SelectItem { E = new StarExpr { Qualifier = q } }; }
        if (P.Kind == Tk.Ident && PeekAt(1).IsOp(".") && PeekAt(2).Kind == Tk.Ident && PeekAt(3).IsOp(".") && PeekAt(4).IsOp("*")) { _i += 2; var q = Next().Text; _i += 2; return new SelectItem { E = new StarExpr { Qualifier = q } }; }
        // alias = expr
        if ((P.Kind == Tk.Ident && !IsStatementStart(P) || P.Kind == Tk.String) && PeekAt(1).IsOp("=") )
        {
            var alias = Next().Text;
            _i++;
            return new SelectItem { Alias = alias, E = ParseExpr() };
        }
        var e = ParseExpr();
        var item = new SelectItem { E = e };
        if (Accept("AS")) item.Alias = P.Kind == Tk.String ? Next().Text : Ident();
        else if (P.Kind == Tk.Ident && (P.Quoted || !Reserved.Contains(P.Text))) item.Alias = Next().Text;
        else if (P.Kind == Tk.String) item.Alias = Next().Text;
        return item;
    }

    List<TableRef> ParseFromList()
    {
        var list = new List<TableRef>();
        do list.Add(ParseJoinedTable()); while (AcceptOp(","));
        return list;
    }

    bool AtJoinKeyword() =>
        P.Is("JOIN") || P.Is("INNER") || P.Is("LEFT") || P.Is("RIGHT") || P.Is("FULL") || P.Is("CROSS") ||
        (P.Is("OUTER") && PeekAt(1).Is("APPLY"));

    string ParseJoinType()
    {
        if (Accept("JOIN")) return "INNER";
        if (Accept("INNER")) { Expect("JOIN"); return "INNER"; }
        if (Accept("LEFT")) { Accept("OUTER"); Expect("JOIN"); return "LEFT"; }
        if (Accept("RIGHT")) { Accept("OUTER"); Expect("JOIN"); return "RIGHT"; }
        if (Accept("FULL")) { Accept("OUTER"); Expect("JOIN"); return "FULL"; }
        if (Accept("CROSS"))
        {
            if (Accept("APPLY")) throw Err("CROSS APPLY is not supported by this server.");
            Expect("JOIN"); return "CROSS";
        }
        throw Err();
    }

    TableRef ParseJoinedTable()
    {
        var left = ParseTablePrimary();
        while (AtJoinKeyword())
        {
            var jt = ParseJoinType();
            var right = jt == "CROSS" ? ParseTablePrimary() : ParseJoinRight();
            Expr on = null;
            if (jt != "CROSS") { Expect("ON"); on = ParseExpr(); }
            left = new JoinRef { L = left, R = right, Type = jt, On = on };
        }
        return left;
    }

    // the right side of a JOIN may itself be a chain of joins whose ON clauses come later (A JOIN B JOIN C ON x ON y)
    TableRef ParseJoinRight()
    {
        var left = ParseTablePrimary();
        while (AtJoinKeyword() && !P.Is("CROSS"))
        {
            var jt = ParseJoinType();
            var right = ParseJoinRight();
            Expect("ON");
            var on = ParseExpr();
            left = new JoinRef { L = left, R = right, Type = jt, On = on };
        }
        return left;
    }

    TableRef ParseTablePrimary()
    {
        TableRef t;
        if (P.IsOp("("))
        {
            if (PeekAt(1).Is("SELECT") || PeekAt(1).Is("WITH") || PeekAt(1).IsOp("("))
            {
                // could be a derived table or a parenthesised join starting with a derived table
                int save = _i;
                _i++;
                if (P.Is("SELECT") || P.IsOp("("))
                {
                    try
                    {
                        var q = ParseQueryExpr();
                        ExpectOp(")");
                        t = new DerivedTable { Q = q };
                        goto alias;
                    }
                    catch (SqlSyntaxException) { _i = save; }
                }
                else _i = save;
            }
            if (PeekAt(1).Is("VALUES"))
            {
                _i += 2;
                var rows = new List<List<Expr>>();
                do { ExpectOp("("); var r = new List<Expr>(); do r.Add(ParseExpr()); while (AcceptOp(",")); ExpectOp(")"); rows.Add(r); } while (AcceptOp(","));
                ExpectOp(")");
                t = new ValuesTable { Rows = rows };
                goto alias;
            }
            _i++;
            var j = ParseJoinedTable();
            ExpectOp(")");
            t = j;
        }
        else
        {
            var name = MultiPartName();
            if (P.IsOp("(")) throw Err("Table-valued functions are not supported by this server.");
            t = new NamedTable { Parts = name };
        }
    alias:
        if (Accept("AS")) t.Alias = Ident();
        else if (P.Kind == Tk.Ident && (P.Quoted || !Reserved.Contains(P.Text)) && !P.Is("WITH")) t.Alias = Next().Text;
        if (t is DerivedTable dt && P.IsOp("(") && t.Alias != null)
        {
            _i++; dt.ColumnNames = new List<string> { Ident() }; while (AcceptOp(",")) dt.ColumnNames.Add(Ident()); ExpectOp(")");
        }
        if (t is ValuesTable vt && P.IsOp("(") && t.Alias != null)
        {
            _i++; vt.ColumnNames = new List<string> { Ident() }; while (AcceptOp(",")) vt.ColumnNames.Add(Ident()); ExpectOp(")");
        }
        if (P.Is("WITH") && PeekAt(1).IsOp("(")) { _i += 2; while (!AcceptOp(")")) _i++; }   // table hints
        return t;
    }

    // ================= expressions =================
    public Expr ParseExpr() => ParseOr();

    Expr ParseOr()
    {
        var l = ParseAnd();
        while (Accept("OR")) l = new Bin { Op = "OR", L = l, R = ParseAnd() };
        return l;
    }

    Expr ParseAnd()
    {
        var l = ParseNot();
        while (Accept("AND")) l = new Bin { Op = "AND", L = l, R = ParseNot() };
        return l;
    }

    Expr ParseNot()
    {
        if (Accept("NOT")) return new Unary { Op = "NOT", E = ParseNot() };
        return ParsePredicate();
    }

    Expr ParsePredicate()
    {
        if (P.Is("EXISTS"))
        {
            _i++;
            ExpectOp("(");
            var q = ParseQueryExpr();
            ExpectOp(")");
            return new ExistsExpr { Sub = q };
        }
        var l = ParseAdditive();
        while (true)
        {
            if (P.Kind == Tk.Op && P.Text is "=" or "<>" or "!=" or "<" or ">" or "<=" or ">=" or "!<" or "!>")
            {
                var op = Next().Text;
                if (op == "!=") op = "<>";
                if (op == "!<") op = ">=";
                if (op == "!>") op = "<=";
                if (P.Is("ALL") || P.Is("ANY") || P.Is("SOME"))
                {
                    var quant = Next().Text.ToUpperInvariant();
                    ExpectOp("(");
                    var sq = ParseQueryExpr();
                    ExpectOp(")");
                    l = new FuncCall { Name = "__quant_" + quant + "_" + op, Args = { l, new SubqueryExpr { Q = sq } } };
                    continue;
                }
                l = new Bin { Op = op, L = l, R = ParseAdditive() };
                continue;
            }
            if (P.Is("IS"))
            {
                _i++;
                bool not = Accept("NOT");
                Expect("NULL");
                l = new IsNullExpr { E = l, Not = not };
                continue;
            }
            bool neg = false;
            int save = _i;
            if (P.Is("NOT") && (PeekAt(1).Is("IN") || PeekAt(1).Is("LIKE") || PeekAt(1).Is("BETWEEN"))) { _i++; neg = true; }
            if (Accept("IN"))
            {
                ExpectOp("(");
                var ie = new InExpr { E = l, Not = neg };
                if (P.Is("SELECT") || P.Is("WITH")) ie.Sub = ParseQueryExpr();
                else { ie.List = new List<Expr>(); do ie.List.Add(ParseExpr()); while (AcceptOp(",")); }
                ExpectOp(")");
                l = ie;
                continue;
            }
            if (Accept("LIKE"))
            {
                var le = new LikeExpr { E = l, Pattern = ParseAdditive(), Not = neg };
                if (Accept("ESCAPE")) le.Escape = ParseAdditive();
                l = le;
                continue;
            }
            if (Accept("BETWEEN"))
            {
                var lo = ParseAdditive();
                Expect("AND");
                var hi = ParseAdditive();
                l = new BetweenExpr { E = l, Lo = lo, Hi = hi, Not = neg };
                continue;
            }
            _i = save;
            break;
        }
        return l;
    }

    Expr ParseAdditive()
    {
        var l = ParseMultiplicative();
        while (P.Kind == Tk.Op && P.Text is "+" or "-" or "&" or "|" or "^")
        {
            var op = Next().Text;
            l = new Bin { Op = op, L = l, R = ParseMultiplicative() };
        }
        return l;
    }

    Expr ParseMultiplicative()
    {
        var l = ParseUnary();
        while (P.Kind == Tk.Op && P.Text is "*" or "/" or "%")
        {
            var op = Next().Text;
            l = new Bin { Op = op, L = l, R = ParseUnary() };
        }
        return l;
    }

    Expr ParseUnary()
    {
        if (P.IsOp("-"))
        {
            _i++;
            var e = ParseUnary();
            if (e is Lit { V: long l }) return new Lit { V = -l };
            if (e is Lit { V: decimal d }) return new Lit { V = -d };
            if (e is Lit { V: double f }) return new Lit { V = -f };
            return new Unary { Op = "-", E = e };
        }
        if (P.IsOp("+")) { _i++; return ParseUnary(); }
        if (P.IsOp("~")) { _i++; return new Unary { Op = "~", E = ParseUnary() }; }
        var p = ParsePrimary();
        if (P.Is("COLLATE")) { _i++; Ident(); }
        return p;
    }

    public Expr ParsePrimary()
    {
        var t = P;
        switch (t.Kind)
        {
            case Tk.Number:
                _i++;
                if (t.Text.Contains('e') || t.Text.Contains('E'))
                    return new Lit { V = double.Parse(t.Text, CultureInfo.InvariantCulture) };
                if (t.Text.Contains('.'))
                    return new Lit { V = decimal.Parse(t.Text, CultureInfo.InvariantCulture) };
                if (long.TryParse(t.Text, NumberStyles.None, CultureInfo.InvariantCulture, out var l)) return new Lit { V = l };
                return new Lit { V = decimal.Parse(t.Text, CultureInfo.InvariantCulture) };
            case Tk.String:
                _i++;
                return new Lit { V = t.Text, Unicode = t.Unicode };
            case Tk.Binary:
                _i++;
                return new Lit { V = Convert.FromHexString(t.Text.Length % 2 == 1 ? "0" + t.Text : t.Text) };
            case Tk.Variable:
                _i++;
                return new VarRef { Name = t.Text.ToLowerInvariant() };
            case Tk.Op:
                if (t.Text == "(")
                {
                    _i++;
                    if (P.Is("SELECT") || P.Is("WITH"))
                    {
                        var q = ParseQueryExpr();
                        ExpectOp(")");
                        return new SubqueryExpr { Q = q };
                    }
                    var e = ParseExpr();
                    ExpectOp(")");
                    return e;
                }
                break;
            case Tk.Ident:
                if (!t.Quoted)
                {
                    if (t.Is("NULL")) { _i++; return new Lit { V = null }; }
                    if (t.Is("CASE")) return ParseCase();
                    if (t.Is("CAST") || t.Is("TRY_CAST"))
                    {
                        if (!PeekAt(1).IsOp("(")) break;
                        _i += 2;
                        var e = ParseExpr();
                        Expect("AS");
                        var ty = ParseType(30);
                        ExpectOp(")");
                        return new CastExpr { E = e, T = ty };
                    }
                    if (t.Is("CONVERT") || t.Is("TRY_CONVERT"))
                    {
                        if (!PeekAt(1).IsOp("(")) break;
                        _i += 2;
                        var ty = ParseType(30);
                        ExpectOp(",");
                        var e = ParseExpr();
                        Expr style = null;
                        if (AcceptOp(",")) style = ParseExpr();
                        ExpectOp(")");
                        return new CastExpr { E = e, T = ty, Style = style };
                    }
                    if (t.Is("CURRENT_TIMESTAMP")) { _i++; return new FuncCall { Name = "getdate" }; }
                    if (t.Is("CURRENT_USER") || t.Is("SESSION_USER") || t.Is("SYSTEM_USER") || t.Is("USER")) { if (!PeekAt(1).IsOp("(")) { _i++; return new FuncCall { Name = "user_name" }; } }
                    if (t.Is("EXISTS")) return ParsePredicate();
                    if (Reserved.Contains(t.Text) && !t.Is("LEFT") && !t.Is("RIGHT") && !PeekAt(1).IsOp("(")) throw Err();
                }
                {
                    var parts = new List<string> { Next().Text };
                    while (P.IsOp(".") && (PeekAt(1).Kind == Tk.Ident || PeekAt(1).IsOp(".")))
                    {
                        _i++;
                        if (P.IsOp(".")) { parts.Add(""); continue; }
                        parts.Add(Next().Text);
                    }
                    if (P.IsOp("(") )
                    {
                        // function call
                        _i++;
                        var f = new FuncCall { Name = parts[^1].ToLowerInvariant() };
                        if (parts.Count > 1) f.Name = string.Join(".", parts).ToLowerInvariant();
                        if (AcceptOp(")")) return WithOver(f);
                        if (P.IsOp("*")) { _i++; f.Star = true; ExpectOp(")"); return WithOver(f); }
                        if (Accept("DISTINCT")) f.Distinct = true; else Accept("ALL");
                        do f.Args.Add(ParseExpr()); while (AcceptOp(","));
                        ExpectOp(")");
                        return WithOver(f);
                    }
                    return new ColRef { Parts = parts.ToArray() };
                }
        }
        throw Err();
    }

    Expr WithOver(FuncCall f)
    {
        if (P.Is("OVER")) throw Err("Window functions (OVER) are not supported by this server.");
        if (P.Is("WITHIN")) throw Err("WITHIN GROUP is not supported by this server.");
        return f;
    }

    Expr ParseCase()
    {
        _i++;
        var c = new CaseExpr();
        if (!P.Is("WHEN")) c.Operand = ParseExpr();
        while (Accept("WHEN"))
        {
            var w = ParseExpr();
            Expect("THEN");
            var th = ParseExpr();
            c.Whens.Add((w, th));
        }
        if (Accept("ELSE")) c.Else = ParseExpr();
        Expect("END");
        return c;
    }

    // ---------- DROP / ALTER ----------
    Stmt ParseDrop()
    {
        _i++;
        var d = new DropStmt();
        if (Accept("TABLE")) d.Kind = "TABLE";
        else if (Accept("VIEW")) d.Kind = "VIEW";
        else if (Accept("PROCEDURE") || Accept("PROC")) d.Kind = "PROCEDURE";
        else if (Accept("FUNCTION")) d.Kind = "FUNCTION";
        else if (Accept("INDEX")) d.Kind = "INDEX";
        else if (Accept("DATABASE"))
        {
            var dd = new DropDatabaseStmt();
            if (P.Is("IF") && PeekAt(1).Is("EXISTS")) { _i += 2; dd.IfExists = true; }
            do dd.Dbs.Add(Ident()); while (AcceptOp(","));
            return dd;
        }
        else if (Accept("LOGIN") || Accept("USER") || Accept("SCHEMA") || Accept("ROLE") || Accept("STATISTICS") || Accept("TRIGGER") || Accept("TYPE") || Accept("SYNONYM"))
        { SkipToStatementEnd(); return new NoopStmt(); }
        else throw Err();
        if (P.Is("IF") && PeekAt(1).Is("EXISTS")) { _i += 2; d.IfExists = true; }
        do d.Names.Add(MultiPartName()); while (AcceptOp(","));
        if (d.Kind == "INDEX" && Accept("ON")) d.OnTable = MultiPartName();
        return d;
    }

    Stmt ParseAlterTable()
    {
        _i += 2;
        var a = new AlterTableStmt { Table = MultiPartName() };
        if (Accept("WITH")) { if (!Accept("CHECK")) Expect("NOCHECK"); }
        if (Accept("ADD"))
        {
            a.Action = "ADD";
            do
            {
                if (P.Is("CONSTRAINT") || P.Is("PRIMARY") || P.Is("UNIQUE") || P.Is("FOREIGN") || P.Is("CHECK") || P.Is("DEFAULT"))
                {
                    var tc = ParseTableConstraint();
                    if (tc != null) a.AddConstraints.Add(tc);
                }
                else a.AddColumns.Add(ParseColumnDef());
            } while (AcceptOp(","));
            return a;
        }
        if (Accept("DROP"))
        {
            if (Accept("COLUMN")) { a.Action = "DROP COLUMN"; if (P.Is("IF") && PeekAt(1).Is("EXISTS")) _i += 2; do a.DropNames.Add(Ident()); while (AcceptOp(",")); return a; }
            Accept("CONSTRAINT");
            if (P.Is("IF") && PeekAt(1).Is("EXISTS")) _i += 2;
            a.Action = "DROP CONSTRAINT";
            do a.DropNames.Add(Ident()); while (AcceptOp(","));
            return a;
        }
        if (Accept("ALTER"))
        {
            Expect("COLUMN");
            a.Action = "ALTER COLUMN";
            a.AlterColumn = ParseColumnDef();
            return a;
        }
        if (Accept("CHECK") || Accept("NOCHECK"))
        {
            Expect("CONSTRAINT");
            a.Action = "NOOP";
            if (!Accept("ALL")) { Ident(); while (AcceptOp(",")) Ident(); }
            return a;
        }
        throw Err();
    }
}
