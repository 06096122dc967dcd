// Stands in for Microsoft SQL Server (not available on this machine): the server-wide state. The data folder holds
// master.mdf (a SQLite file listing the attached databases, the logins and their roles); every other database is a
// SQLite file anywhere on this machine, attached under a name (sp_attach_db, RESTORE, CREATE DATABASE).
//
// Windows-style paths from clients map to files here: backslashes become slashes; "X:\dir\f.mdf" becomes
// "<data folder>/x/dir/f.mdf"; a relative path is taken from the data folder; "|DataDirectory|" is the data folder;
// each path part that does not exist as written is matched without regard to case (Windows file names ignore case).
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn.Engine;

public sealed class Server
{
    public string DataDir { get; }
    public string MasterPath => Path.Combine(DataDir, "master.mdf");
    readonly object _lock = new();
    int _spid = 50;

    public Server(string dataDir)
    {
        DataDir = Path.GetFullPath(dataDir);
        Directory.CreateDirectory(DataDir);
        using var c = OpenFile(MasterPath);
        Exec(c, @"CREATE TABLE IF NOT EXISTS __tsql_databases(name TEXT COLLATE NOCASE PRIMARY KEY, filename TEXT, logfile TEXT, dbid INTEGER, created TEXT);
                  CREATE TABLE IF NOT EXISTS __tsql_logins(name TEXT COLLATE NOCASE PRIMARY KEY, defdb TEXT, created TEXT);
                  CREATE TABLE IF NOT EXISTS __tsql_srvroles(login TEXT COLLATE NOCASE, role TEXT COLLATE NOCASE, PRIMARY KEY(login, role));");
        Catalog.EnsureMeta(c);
    }

    public int NextSpid() { lock (_lock) return ++_spid; }

    public static void Exec(SqliteConnection c, string sql, params (string, object)[] ps)
    {
        using var cmd = c.CreateCommand();
        cmd.CommandText = sql;
        foreach (var (n, v) in ps) cmd.Parameters.AddWithValue(n, v ?? DBNull.Value);
        cmd.ExecuteNonQuery();
    }

    public static object Scalar(SqliteConnection c, string sql, params (string, object)[] ps)
    {
        using var cmd = c.CreateCommand();
        cmd.CommandText = sql;
        foreach (var (n, v) in ps) cmd.Parameters.AddWithValue(n, v ?? DBNull.Value);
        var r = cmd.ExecuteScalar();
        return r is DBNull ? null : r;
    }

    /// <summary>Opens a SQLite file as a database connection with the functions and settings the translated SQL needs.</summary>
    public static SqliteConnection OpenFile(string path, bool mustExist = false)
    {
        var cs = new SqliteConnectionStringBuilder
        {
            DataSource = path,
            Mode = mustExist ? SqliteOpenMode.ReadWrite : SqliteOpenMode.ReadWriteCreate,
            Pooling = false,
            DefaultTimeout = 30
        }.ToString();
        var c = new SqliteConnection(cs);
        c.Open();
        Functions.Register(c);
        Exec(c, "PRAGMA foreign_keys=ON; PRAGMA busy_timeout=15000; PRAGMA recursive_triggers=OFF;");
        return c;
    }

    // ---------------- paths ----------------
    public string MapPath(string winPath)
    {
        if (string.IsNullOrWhiteSpace(winPath)) return winPath;
        var p = winPath.Trim();
        if (p.StartsWith("|DataDirectory|", StringComparison.OrdinalIgnoreCase)) p = DataDir + "/" + p.Substring(15);
        p = p.Replace('\\', '/');
        var m = Regex.Match(p, "^([A-Za-z]):(/|$)(.*)$");
        if (m.Success) p = Path.Combine(DataDir, m.Groups[1].Value.ToLowerInvariant(), m.Groups[3].Value);
        else if (p.StartsWith("//")) p = Path.Combine(DataDir, "unc", p.TrimStart('/'));
        else if (!p.StartsWith("/")) p = Path.Combine(DataDir, p);
        p = Regex.Replace(p, "/{2,}", "/");
        return ResolveCase(p);
    }

    static string ResolveCase(string path)
    {
        if (File.Exists(path) || Directory.Exists(path)) return path;
        var parts = path.Split('/', StringSplitOptions.RemoveEmptyEntries);
        var cur = "/";
        for (int i = 0; i < parts.Length; i++)
        {
            var part = parts[i];
            if (part == ".") continue;
            if (part == "..") { cur = Path.GetDirectoryName(cur.TrimEnd('/')) ?? "/"; continue; }
            var exact = Path.Combine(cur, part);
            if (!File.Exists(exact) && !Directory.Exists(exact) && Directory.Exists(cur))
            {
                try
                {
                    var match = Directory.EnumerateFileSystemEntries(cur).FirstOrDefault(e => string.Equals(Path.GetFileName(e), part, StringComparison.OrdinalIgnoreCase));
                    if (match != null) exact = match;
                }
                catch (IOException) { }
                catch (UnauthorizedAccessException) { }
            }
            cur = exact;
        }
        return cur;
    }

    // ---------------- databases ----------------
    public sealed record DbEntry(string Name, string FileName, string LogFile, long DbId, string Created);

    public List<DbEntry> Databases()
    {
        lock (_lock)
        {
            var list = new List<DbEntry> { new("master", MasterPath, "", 1, "2003-04-08 09:13:36.390") };
            using var c = OpenFile(MasterPath);
            using var cmd = c.CreateCommand();
            cmd.CommandText = "SELECT name, filename, logfile, dbid, created FROM __tsql_databases ORDER BY dbid";
            using var r = cmd.ExecuteReader();
            while (r.Read())
                list.Add(new DbEntry(r.GetString(0), r.GetString(1), r.IsDBNull(2) ? "" : r.GetString(2), r.GetInt64(3), r.IsDBNull(4) ? "" : r.GetString(4)));
            return list;
        }
    }

    public DbEntry FindDb(string name) =>
        name == null ? null : Databases().FirstOrDefault(d => d.Name.Equals(name, StringComparison.OrdinalIgnoreCase));

    public object DbIdOf(string name) => FindDb(name)?.DbId;
    public object DbNameOf(object id)
    {
        if (id == null) return null;
        long n = Convert.ToInt64(id);
        return Databases().FirstOrDefault(d => d.DbId == n)?.Name;
    }

    static bool IsSqliteFile(string path)
    {
        try
        {
            using var fs = File.OpenRead(path);
            if (fs.Length == 0) return false;
            var buf = new byte[16];
            return fs.Read(buf, 0, 16) == 16 && System.Text.Encoding.ASCII.GetString(buf) == "SQLite format 3\0";
        }
        catch (IOException) { return false; }
    }

    /// <summary>sp_attach_db / CREATE DATABASE ... FOR ATTACH: the file becomes the named database.</summary>
    public void Attach(string name, string winFile, string winLog)
    {
        if (string.IsNullOrWhiteSpace(name)) throw new SqlError(15600, "An invalid parameter or option was specified for procedure 'sp_attach_db'.");
        lock (_lock)
        {
            if (FindDb(name) != null) throw new SqlError(1801, $"Database '{name}' already exists. Choose a different database name.");
            var path = MapPath(winFile);
            if (!File.Exists(path))
                throw new SqlError(5120, $"Unable to open the physical file \"{winFile}\". Operating system error 2: \"2(The system cannot find the file specified.)\".");
            if (!IsSqliteFile(path))
                throw new SqlError(5172, $"The header for file '{winFile}' is not a valid database file header. The FILE SIZE property is incorrect.");
            var full = Path.GetFullPath(path);
            var other = Databases().FirstOrDefault(d => d.FileName == full);
            if (other != null)
                throw new SqlError(5120, $"Unable to open the physical file \"{winFile}\". Operating system error 32: \"32(The process cannot access the file because it is being used by another process.)\".");
            using (var db = OpenFile(full, true)) Catalog.EnsureMeta(db);
            Register(name, full, winLog);
        }
    }

    void Register(string name, string fullPath, string log)
    {
        using var c = OpenFile(MasterPath);
        var id = Convert.ToInt64(Scalar(c, "SELECT ifnull(max(dbid), 4) + 1 FROM __tsql_databases"));
        Exec(c, "INSERT INTO __tsql_databases(name, filename, logfile, dbid, created) VALUES(@n, @f, @l, @i, @c)",
            ("@n", name), ("@f", fullPath), ("@l", log ?? ""), ("@i", id), ("@c", DateTime.Now.ToString(Conv.DateFormat)));
    }

    public void Detach(string name)
    {
        lock (_lock)
        {
            var db = FindDb(name);
            if (db == null || name.Equals("master", StringComparison.OrdinalIgnoreCase))
                throw new SqlError(15010, $"The database '{name}' does not exist. Supply a valid database name. To see available databases, use sys.databases.");
            using var c = OpenFile(MasterPath);
            Exec(c, "DELETE FROM __tsql_databases WHERE name = @n", ("@n", name));
        }
    }

    /// <summary>CREATE DATABASE: a new empty file (in the data folder unless a FILENAME is given).</summary>
    public void Create(string name, string winFile)
    {
        lock (_lock)
        {
            if (FindDb(name) != null) throw new SqlError(1801, $"Database '{name}' already exists. Choose a different database name.");
            var path = winFile != null ? MapPath(winFile) : Path.Combine(DataDir, name + ".mdf");
            if (File.Exists(path)) throw new SqlError(5170, $"Cannot create file '{winFile ?? path}' because it already exists. Change the file path or the file name, and retry the operation.");
            Directory.CreateDirectory(Path.GetDirectoryName(path)!);
            using (var db = OpenFile(path)) { Catalog.EnsureMeta(db); Catalog.SetDbInfo(db, name); }
            Register(name, Path.GetFullPath(path), null);
        }
    }

    public void Drop(string name)
    {
        lock (_lock)
        {
            var db = FindDb(name) ?? throw new SqlError(3701, $"Cannot drop the database '{name}', because it does not exist or you do not have permission.");
            Detach(name);
            try { File.Delete(db.FileName); } catch (IOException) { }
        }
    }

    /// <summary>BACKUP DATABASE: a consistent copy of the database file (the copy is itself a SQLite file).</summary>
    public void Backup(SqliteConnection source, string dbName, string winDisk)
    {
        var path = MapPath(winDisk);
        var dir = Path.GetDirectoryName(path);
        if (!Directory.Exists(dir))
            throw new SqlError(3201, $"Cannot open backup device '{winDisk}'. Operating system error 3(The system cannot find the path specified.).");
        if (File.Exists(path)) File.Delete(path);
        using var dest = OpenFile(path);
        source.BackupDatabase(dest);
        // logical file names stay those the database was made with
        if (Catalog.GetDbInfo(dest, "name") == null) Catalog.SetDbInfo(dest, dbName);
    }

    /// <summary>RESTORE DATABASE: the backup's content replaces the database (attached under the name at the MOVE path if not attached yet).</summary>
    public void Restore(string name, string winDisk, string winMovePath, string moveLog, bool replace)
    {
        var bak = MapPath(winDisk);
        if (!File.Exists(bak))
            throw new SqlError(3201, $"Cannot open backup device '{winDisk}'. Operating system error 2(The system cannot find the file specified.).");
        if (!IsSqliteFile(bak))
            throw new SqlError(3241, "The media family on device '" + winDisk + "' is incorrectly formed. SQL Server cannot process this media family.");
        lock (_lock)
        {
            var db = FindDb(name);
            string target = db?.FileName ?? (winMovePath != null ? MapPath(winMovePath) : Path.Combine(DataDir, name + ".mdf"));
            if (db != null && winMovePath != null)
            {
                var moved = Path.GetFullPath(MapPath(winMovePath));
                if (moved != db.FileName) { target = moved; }
            }
            Directory.CreateDirectory(Path.GetDirectoryName(target)!);
            using (var src = OpenFile(bak, true))
            using (var dest = OpenFile(target))
            {
                src.BackupDatabase(dest);
                Catalog.EnsureMeta(dest);
            }
            if (db == null) Register(name, Path.GetFullPath(target), moveLog);
            else if (Path.GetFullPath(target) != db.FileName)
            {
                using var c = OpenFile(MasterPath);
                Exec(c, "UPDATE __tsql_databases SET filename = @f, logfile = @l WHERE name = @n", ("@f", Path.GetFullPath(target)), ("@l", moveLog ?? db.LogFile), ("@n", name));
            }
        }
    }

    public List<(string Logical, string Physical, string Type)> FileList(string winDisk)
    {
        var bak = MapPath(winDisk);
        if (!File.Exists(bak))
            throw new SqlError(3201, $"Cannot open backup device '{winDisk}'. Operating system error 2(The system cannot find the file specified.).");
        if (!IsSqliteFile(bak))
            throw new SqlError(3241, "The media family on device '" + winDisk + "' is incorrectly formed. SQL Server cannot process this media family.");
        using var c = OpenFile(bak, true);
        var name = Catalog.GetDbInfo(c, "name") ?? Path.GetFileNameWithoutExtension(bak);
        var file = Catalog.GetDbInfo(c, "file") ?? name + ".mdf";
        return new() { (name, file, "D"), (name + "_log", Path.ChangeExtension(file, ".ldf"), "L") };
    }

    // ---------------- logins ----------------
    public void AddLogin(string name, string defdb)
    {
        lock (_lock)
        {
            using var c = OpenFile(MasterPath);
            if (Scalar(c, "SELECT count(*) FROM __tsql_logins WHERE name = @n", ("@n", name)) is long n && n > 0)
                throw new SqlError(15025, $"The server principal '{name}' already exists.");
            Exec(c, "INSERT INTO __tsql_logins(name, defdb, created) VALUES(@n, @d, @c)", ("@n", name), ("@d", defdb ?? "master"), ("@c", DateTime.Now.ToString(Conv.DateFormat)));
        }
    }

    public void AddSrvRoleMember(string login, string role)
    {
        lock (_lock)
        {
            using var c = OpenFile(MasterPath);
            Exec(c, "INSERT OR IGNORE INTO __tsql_srvroles(login, role) VALUES(@l, @r)", ("@l", login), ("@r", role));
        }
    }

    public List<string> Logins()
    {
        using var c = OpenFile(MasterPath);
        using var cmd = c.CreateCommand();
        cmd.CommandText = "SELECT name FROM __tsql_logins ORDER BY name";
        using var r = cmd.ExecuteReader();
        var l = new List<string> { "sa" };
        while (r.Read()) l.Add(r.GetString(0));
        return l;
    }
}
