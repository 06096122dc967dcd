// Stands in for Microsoft SQL Server (not available on this machine): the catalog views scripts and clients read
// (sysdatabases, sys.databases, sysobjects, sys.objects/tables/views/procedures/columns, INFORMATION_SCHEMA ...),
// built as SQLite subqueries over the server's registry and the database's own __tsql_objects table.
using System.Text;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Engine;

public static class SystemViews
{
    static ColInfo C(string n, string t, int len = -1) => new(n, TypeSpec.Of(t, len));

    public static (string Sql, List<ColInfo> Cols)? Get(Session s, string db, string schema, string name)
    {
        var key = name.ToLowerInvariant();
        var sch = schema.ToLowerInvariant();
        bool sys = sch == "sys";
        bool info = sch == "information_schema";
        bool plain = sch == "" || sch == "dbo";
        if (info)
        {
            return key switch
            {
                "tables" => (@"(SELECT @@db AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, CASE type WHEN 'V' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM __tsql_objects WHERE type IN ('U','V'))".Replace("@@db", Emitter.Literal(s.DatabaseName)),
                    new() { C("TABLE_CATALOG", "nvarchar", 128), C("TABLE_SCHEMA", "nvarchar", 128), C("TABLE_NAME", "nvarchar", 128), C("TABLE_TYPE", "varchar", 10) }),
                "views" => ("(SELECT @@db AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, text AS VIEW_DEFINITION FROM __tsql_objects WHERE type = 'V')".Replace("@@db", Emitter.Literal(s.DatabaseName)),
                    new() { C("TABLE_CATALOG", "nvarchar", 128), C("TABLE_SCHEMA", "nvarchar", 128), C("TABLE_NAME", "nvarchar", 128), C("VIEW_DEFINITION", "nvarchar", 4000) }),
                "routines" => ("(SELECT @@db AS ROUTINE_CATALOG, 'dbo' AS ROUTINE_SCHEMA, name AS ROUTINE_NAME, name AS SPECIFIC_NAME, CASE type WHEN 'P' THEN 'PROCEDURE' ELSE 'FUNCTION' END AS ROUTINE_TYPE, text AS ROUTINE_DEFINITION FROM __tsql_objects WHERE type IN ('P','FN'))".Replace("@@db", Emitter.Literal(s.DatabaseName)),
                    new() { C("ROUTINE_CATALOG", "nvarchar", 128), C("ROUTINE_SCHEMA", "nvarchar", 128), C("ROUTINE_NAME", "nvarchar", 128), C("SPECIFIC_NAME", "nvarchar", 128), C("ROUTINE_TYPE", "nvarchar", 20), C("ROUTINE_DEFINITION", "nvarchar", 4000) }),
                "columns" => ("(SELECT @@db AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, o.name AS TABLE_NAME, p.name AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT, CASE WHEN p.\"notnull\" THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, lower(CASE WHEN instr(p.type,'(') > 0 THEN substr(p.type, 1, instr(p.type,'(') - 1) ELSE p.type END) AS DATA_TYPE FROM __tsql_objects o, pragma_table_info(o.name) p WHERE o.type IN ('U','V'))".Replace("@@db", Emitter.Literal(s.DatabaseName)),
                    new() { C("TABLE_CATALOG", "nvarchar", 128), C("TABLE_SCHEMA", "nvarchar", 128), C("TABLE_NAME", "nvarchar", 128), C("COLUMN_NAME", "nvarchar", 128), C("ORDINAL_POSITION", "int"), C("COLUMN_DEFAULT", "nvarchar", 4000), C("IS_NULLABLE", "varchar", 3), C("DATA_TYPE", "nvarchar", 128) }),
                _ => null
            };
        }
        if (!(sys || plain)) return null;
        switch (key)
        {
            case "sysdatabases" when plain:
            case "databases" when sys:
                {
                    var sb = new StringBuilder("(SELECT column1 AS name, column2 AS dbid, column2 AS database_id, column3 AS crdate, column3 AS create_date, column4 AS filename, 0 AS state, 'ONLINE' AS state_desc, 0 AS status, 0 AS owner_sid, 'SQL_Latin1_General_CP1_CI_AS' AS collation_name, 150 AS compatibility_level, 0 AS is_read_only FROM (VALUES ");
                    var dbs = s.Server.Databases();
                    sb.Append(string.Join(", ", dbs.Select(d => $"({Emitter.Literal(d.Name)}, {d.DbId}, {Emitter.Literal(d.Created)}, {Emitter.Literal(d.FileName)})")));
                    sb.Append("))");
                    return (sb.ToString(), new() { C("name", "nvarchar", 128), C("dbid", "smallint"), C("database_id", "int"), C("crdate", "datetime"), C("create_date", "datetime"), C("filename", "nvarchar", 260), C("state", "tinyint"), C("state_desc", "nvarchar", 60), C("status", "int"), C("owner_sid", "varbinary", 85), C("collation_name", "nvarchar", 128), C("compatibility_level", "tinyint"), C("is_read_only", "bit") });
                }
            case "sysobjects" when plain:
            case "objects" when sys:
            case "all_objects" when sys:
            case "tables" when sys:
            case "views" when sys:
            case "procedures" when sys:
                {
                    var where = key switch { "tables" => " WHERE type = 'U'", "views" => " WHERE type = 'V'", "procedures" => " WHERE type = 'P'", _ => "" };
                    var sql = "(SELECT name, id AS object_id, id, type, type AS xtype, 1 AS schema_id, 1 AS uid, 0 AS parent_object_id, 0 AS parent_obj, created AS create_date, created AS crdate, created AS modify_date, " +
                              "CASE type WHEN 'U' THEN 'USER_TABLE' WHEN 'V' THEN 'VIEW' WHEN 'P' THEN 'SQL_STORED_PROCEDURE' ELSE 'SQL_SCALAR_FUNCTION' END AS type_desc, 0 AS is_ms_shipped, 0 AS category FROM __tsql_objects" + where + ")";
                    return (sql, new() { C("name", "nvarchar", 128), C("object_id", "int"), C("id", "int"), C("type", "char", 2), C("xtype", "char", 2), C("schema_id", "int"), C("uid", "smallint"), C("parent_object_id", "int"), C("parent_obj", "int"), C("create_date", "datetime"), C("crdate", "datetime"), C("modify_date", "datetime"), C("type_desc", "nvarchar", 60), C("is_ms_shipped", "bit"), C("category", "int") });
                }
            case "syscolumns" when plain:
            case "columns" when sys:
            case "all_columns" when sys:
                return ("(SELECT o.id AS object_id, o.id AS id, p.name AS name, p.cid + 1 AS column_id, p.cid + 1 AS colid, CASE WHEN p.\"notnull\" THEN 0 ELSE 1 END AS is_nullable, 0 AS system_type_id, 0 AS user_type_id, 0 AS max_length, 0 AS is_identity FROM __tsql_objects o, pragma_table_info(o.name) p WHERE o.type IN ('U','V'))",
                    new() { C("object_id", "int"), C("id", "int"), C("name", "nvarchar", 128), C("column_id", "int"), C("colid", "smallint"), C("is_nullable", "bit"), C("system_type_id", "tinyint"), C("user_type_id", "int"), C("max_length", "smallint"), C("is_identity", "bit") });
            case "schemas" when sys:
                return ("(SELECT 'dbo' AS name, 1 AS schema_id, 1 AS principal_id)", new() { C("name", "nvarchar", 128), C("schema_id", "int"), C("principal_id", "int") });
            case "sql_modules" when sys:
            case "syscomments" when plain:
                return ("(SELECT id AS object_id, id, text AS definition, text FROM __tsql_objects WHERE type IN ('V','P','FN'))", new() { C("object_id", "int"), C("id", "int"), C("definition", "nvarchar", int.MaxValue), C("text", "nvarchar", 4000) });
            case "syslogins" when plain:
            case "server_principals" when sys:
            case "sql_logins" when sys:
                {
                    var logins = s.Server.Logins();
                    var sql = "(SELECT column1 AS name, column1 AS loginname, 'S' AS type, 'SQL_LOGIN' AS type_desc, 0 AS is_disabled FROM (VALUES " + string.Join(", ", logins.Select(l => "(" + Emitter.Literal(l) + ")")) + "))";
                    return (sql, new() { C("name", "nvarchar", 128), C("loginname", "nvarchar", 128), C("type", "char", 1), C("type_desc", "nvarchar", 60), C("is_disabled", "bit") });
                }
            case "sysusers" when plain:
            case "database_principals" when sys:
                return ("(SELECT 'dbo' AS name, 'S' AS type UNION ALL SELECT name, 'S' FROM __tsql_users)", new() { C("name", "nvarchar", 128), C("type", "char", 1) });
            case "foreign_keys" when sys:
            case "indexes" when sys:
            case "sysindexes" when plain:
            case "default_constraints" when sys:
            case "check_constraints" when sys:
            case "key_constraints" when sys:
            case "triggers" when sys:
            case "identity_columns" when sys:
            case "extended_properties" when sys:
            case "synonyms" when sys:
            case "types" when sys:
                return ("(SELECT NULL AS name, NULL AS object_id, NULL AS parent_object_id, NULL AS id, NULL AS type WHERE 0)", new() { C("name", "nvarchar", 128), C("object_id", "int"), C("parent_object_id", "int"), C("id", "int"), C("type", "char", 2) });
        }
        return null;
    }
}
