// Stands in for Microsoft SQL Server (not available on this machine): syntax tree of the T-SQL subset the clients and the schema use.
namespace SqlServerStandIn.Sql;

// ---------- types ----------
public sealed class TypeSpec
{
    public string Name;          // lower-case SQL Server type name: int, nvarchar, decimal ...
    public int Length = -1;      // chars/bytes; -1 = not given; int.MaxValue = max
    public int Precision = -1, Scale = -1;

    public static TypeSpec Of(string name, int length = -1, int p = -1, int s = -1) => new() { Name = name, Length = length, Precision = p, Scale = s };

    public bool IsInteger => Name is "int" or "bigint" or "smallint" or "tinyint";
    public bool IsExact => Name is "decimal" or "numeric" or "money" or "smallmoney";
    public bool IsApprox => Name is "float" or "real";
    public bool IsNumeric => IsInteger || IsExact || IsApprox || Name == "bit";
    public bool IsString => Name is "nvarchar" or "varchar" or "nchar" or "char" or "ntext" or "text" or "sysname" or "xml";
    public bool IsBinary => Name is "varbinary" or "binary" or "image" or "timestamp" or "rowversion";
    public bool IsDate => Name is "datetime" or "smalldatetime" or "date" or "datetime2" or "time" or "datetimeoffset";

    public override string ToString()
    {
        if (Name is "decimal" or "numeric")
            return $"{Name}({(Precision < 0 ? 18 : Precision)},{(Scale < 0 ? 0 : Scale)})";
        if (IsString && Name is not ("ntext" or "text" or "xml" or "sysname") || Name is "varbinary" or "binary")
            return Length < 0 ? Name : $"{Name}({(Length == int.MaxValue ? "max" : Length.ToString())})";
        return Name;
    }

    /// <summary>Parses a type name as written in T-SQL or as stored in a SQLite column declaration.</summary>
    public static TypeSpec Parse(string text)
    {
        if (string.IsNullOrWhiteSpace(text)) return null;
        var t = text.Trim();
        string args = null;
        int p = t.IndexOf('(');
        if (p >= 0) { args = t.Substring(p + 1).TrimEnd(')', ' '); t = t.Substring(0, p).Trim(); }
        t = t.ToLowerInvariant();
        if (t.EndsWith("_float")) t = t.Substring(0, t.Length - 6);
        t = t switch
        {
            "integer" => "int", "double" or "double precision" => "float", "character varying" => "varchar",
            "national character varying" or "national char varying" => "nvarchar", "dec" => "decimal", "boolean" => "bit",
            _ => t
        };
        var ts = new TypeSpec { Name = t };
        if (args != null)
        {
            var parts = args.Split(',');
            if (parts[0].Trim().Equals("max", StringComparison.OrdinalIgnoreCase)) ts.Length = int.MaxValue;
            else if (int.TryParse(parts[0].Trim(), out var a))
            {
                if (ts.Name is "decimal" or "numeric" or "float") { ts.Precision = a; if (parts.Length > 1 && int.TryParse(parts[1].Trim(), out var b)) ts.Scale = b; }
                else ts.Length = a;
            }
        }
        if (ts.Name == "float" && ts.Precision > 0 && ts.Precision <= 24) { ts.Name = "real"; ts.Precision = -1; }
        if (ts.Name is "decimal" or "numeric") { if (ts.Precision < 0) ts.Precision = 18; if (ts.Scale < 0) ts.Scale = 0; }
        if (ts.Name == "sysname") { ts.Name = "nvarchar"; ts.Length = 128; }
        return ts;
    }

    public static readonly HashSet<string> Known = new(StringComparer.OrdinalIgnoreCase)
    {
        "int","bigint","smallint","tinyint","bit","float","real","decimal","numeric","money","smallmoney",
        "nvarchar","varchar","nchar","char","ntext","text","datetime","smalldatetime","date","datetime2","time","datetimeoffset",
        "varbinary","binary","image","uniqueidentifier","sysname","xml","timestamp","rowversion","sql_variant"
    };
}

// ---------- expressions ----------
public abstract class Expr { }
public sealed class Lit : Expr { public object V; public bool Unicode; }
public sealed class ColRef : Expr { public string[] Parts; public string Name => Parts[^1]; public string Qualifier => Parts.Length > 1 ? Parts[^2] : null; }
public sealed class StarExpr : Expr { public string Qualifier; }
public sealed class VarRef : Expr { public string Name; }          // "@x" (lower case) or "@@identity"
public sealed class Unary : Expr { public string Op; public Expr E; }
public sealed class Bin : Expr { public string Op; public Expr L, R; }
public sealed class IsNullExpr : Expr { public Expr E; public bool Not; }
public sealed class InExpr : Expr { public Expr E; public List<Expr> List; public QueryExpr Sub; public bool Not; }
public sealed class BetweenExpr : Expr { public Expr E, Lo, Hi; public bool Not; }
public sealed class LikeExpr : Expr { public Expr E, Pattern, Escape; public bool Not; }
public sealed class ExistsExpr : Expr { public QueryExpr Sub; }
public sealed class FuncCall : Expr { public string Name; public List<Expr> Args = new(); public bool Distinct; public bool Star; }
public sealed class CastExpr : Expr { public Expr E; public TypeSpec T; public Expr Style; }
public sealed class CaseExpr : Expr { public Expr Operand; public List<(Expr When, Expr Then)> Whens = new(); public Expr Else; }
public sealed class SubqueryExpr : Expr { public QueryExpr Q; }

// ---------- queries ----------
public sealed class QueryExpr
{
    public SelectCore First;
    public List<(string Op, SelectCore Core)> Rest = new();
    public List<OrderItem> OrderBy = new();
    public Expr Offset, Fetch;
    public IEnumerable<SelectCore> Cores { get { yield return First; foreach (var r in Rest) yield return r.Core; } }
}

public sealed class SelectCore
{
    public bool Distinct;
    public Expr Top; public bool TopPercent;
    public List<SelectItem> Items = new();
    public string[] Into;
    public List<TableRef> From = new();
    public Expr Where;
    public List<Expr> GroupBy = new();
    public Expr Having;
}

public sealed class SelectItem { public Expr E; public string Alias; public string AssignVar; }
public sealed class OrderItem { public Expr E; public bool Desc; }

public abstract class TableRef { public string Alias; }
public sealed class NamedTable : TableRef { public string[] Parts; public string Name => Parts[^1]; }
public sealed class DerivedTable : TableRef { public QueryExpr Q; public List<string> ColumnNames; }
public sealed class JoinRef : TableRef { public TableRef L, R; public string Type; public Expr On; }
public sealed class ValuesTable : TableRef { public List<List<Expr>> Rows; public List<string> ColumnNames; }

// ---------- statements ----------
public abstract class Stmt { public int Pos, EndPos; }
public sealed class SelectStmt : Stmt { public QueryExpr Q; public List<(string Name, List<string> Cols, QueryExpr Q)> Ctes; }
public sealed class InsertStmt : Stmt
{
    public string[] Table; public List<string> Columns; public List<List<Expr>> Values; public QueryExpr Select; public ExecStmt Exec;
    public bool DefaultValues; public List<(string Name, List<string> Cols, QueryExpr Q)> Ctes;
}
public sealed class UpdateStmt : Stmt
{
    public string[] Target; public Expr Top; public List<(Expr Target, string Op, Expr Value)> Sets = new();
    public List<TableRef> From = new(); public Expr Where; public List<(string Name, List<string> Cols, QueryExpr Q)> Ctes;
}
public sealed class DeleteStmt : Stmt { public string[] Target; public Expr Top; public List<TableRef> From = new(); public Expr Where; public List<(string Name, List<string> Cols, QueryExpr Q)> Ctes; }

public sealed class ColumnDef
{
    public string Name; public TypeSpec Type; public bool? Nullable; public bool Identity; public long Seed = 1, Increment = 1;
    public Expr Default; public bool PrimaryKey, Unique; public Expr Check; public Expr Computed;
    public (string[] Table, List<string> Cols, string OnDelete, string OnUpdate)? References;
}
public sealed class TableConstraint
{
    public string Name; public string Kind; // PRIMARY KEY, UNIQUE, FOREIGN KEY, CHECK, DEFAULT
    public List<string> Columns = new(); public string[] RefTable; public List<string> RefColumns = new();
    public string OnDelete, OnUpdate; public Expr Check; public Expr Default; public string ForColumn;
}
public sealed class CreateTableStmt : Stmt { public string[] Name; public List<ColumnDef> Columns = new(); public List<TableConstraint> Constraints = new(); }
public sealed class CreateViewStmt : Stmt { public string[] Name; public List<string> ColumnNames; public QueryExpr Q; public string Text; public bool OrAlter; }
public sealed class ParamDef { public string Name; public TypeSpec Type; public Expr Default; public bool Output; }
public sealed class CreateProcStmt : Stmt { public string[] Name; public List<ParamDef> Params = new(); public List<Stmt> Body; public string Text; public bool OrAlter; }
public sealed class CreateFunctionStmt : Stmt { public string[] Name; public List<ParamDef> Params = new(); public TypeSpec Returns; public List<Stmt> Body; public Expr ReturnExpr; public string Text; public bool OrAlter; }
public sealed class CreateIndexStmt : Stmt { public string Name; public string[] Table; public List<string> Columns = new(); public bool Unique; }
public sealed class DropStmt : Stmt { public string Kind; public List<string[]> Names = new(); public bool IfExists; public string[] OnTable; }
public sealed class AlterTableStmt : Stmt
{
    public string[] Table; public string Action; // ADD, DROP COLUMN, ALTER COLUMN, ADD CONSTRAINT, DROP CONSTRAINT, NOCHECK
    public List<ColumnDef> AddColumns = new(); public List<TableConstraint> AddConstraints = new(); public List<string> DropNames = new(); public ColumnDef AlterColumn;
}
public sealed class IfStmt : Stmt { public Expr Cond; public Stmt Then, Else; }
public sealed class BlockStmt : Stmt { public List<Stmt> Body = new(); }
public sealed class WhileStmt : Stmt { public Expr Cond; public Stmt Body; }
public sealed class DeclareStmt : Stmt { public List<(string Name, TypeSpec Type, Expr Init)> Vars = new(); }
public sealed class SetVarStmt : Stmt { public string Name; public string Op; public Expr Value; }
public sealed class SetOptionStmt : Stmt { public List<string> Words = new(); public string[] Table; }
public sealed class ReturnStmt : Stmt { public Expr Value; }
public sealed class ExecArg { public string Name; public Expr Value; public bool Output; public bool Default; }
public sealed class ExecStmt : Stmt { public string[] Proc; public Expr Dynamic; public List<ExecArg> Args = new(); public string ReturnVar; }
public sealed class PrintStmt : Stmt { public Expr Value; }
public sealed class RaiseErrorStmt : Stmt { public List<Expr> Args = new(); public bool IsThrow; }
public sealed class TransStmt : Stmt { public string Kind; }   // BEGIN, COMMIT, ROLLBACK, SAVE
public sealed class UseStmt : Stmt { public string Db; }
public sealed class TruncateStmt : Stmt { public string[] Table; }
public sealed class BackupStmt : Stmt { public string Db; public Expr Disk; }
public sealed class RestoreStmt : Stmt
{
    public string Kind; public string Db; public Expr Disk; public List<(Expr Logical, Expr Physical)> Moves = new(); public bool Replace;
}
public sealed class CreateDatabaseStmt : Stmt { public string Db; public List<Expr> Files = new(); public bool ForAttach; }
public sealed class DropDatabaseStmt : Stmt { public List<string> Dbs = new(); public bool IfExists; }
public sealed class BreakStmt : Stmt { }
public sealed class ContinueStmt : Stmt { }
public sealed class NoopStmt : Stmt { }
