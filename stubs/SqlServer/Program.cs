// Stands in for Microsoft SQL Server (not available on this machine): a TDS server on this machine that keeps each
// database as a SQLite file and translates the T-SQL its clients send.
//
//   dotnet run --project stubs/SqlServer -- [--port 1433] [--data <folder>] [--verbose]
//       serves 127.0.0.1:<port> (and [::1]); <folder> (default ./SqlServerData) holds master.mdf, the list of attached
//       databases; Windows paths map into it as described in Engine/Server.cs.
//   dotnet run --project stubs/SqlServer -- --make <script.sql> <out.mdf>
//       runs a T-SQL script (batches split by lines that hold only GO) into a new database file.
//
// Windows sign-in (Integrated Security=True) from Mono's SqlClient on Linux goes through GSSAPI; it gets through with
// Debian's gss-ntlmssp installed and NTLM_USER_FILE naming a file of DOMAIN:user:password lines, e.g.
//     apt-get install -y gss-ntlmssp
//     printf 'WORKGROUP:user:password\n' > /tmp/ntlm_user; export NTLM_USER_FILE=/tmp/ntlm_user
// for the client process (mono ...). The server answers the NTLM exchange and accepts anyone (see Tds/Ntlm.cs).
using System.Net;
using System.Net.Sockets;
using System.Text.RegularExpressions;
using SqlServerStandIn.Engine;
using SqlServerStandIn.Tds;

namespace SqlServerStandIn;

public static class Program
{
    public static int Main(string[] args)
    {
        int port = 1433;
        string data = Path.Combine(Environment.CurrentDirectory, "SqlServerData");
        bool verbose = false;
        for (int i = 0; i < args.Length; i++)
        {
            switch (args[i])
            {
                case "--port": port = int.Parse(args[++i]); break;
                case "--data": data = args[++i]; break;
                case "--verbose": verbose = true; break;
                case "--make":
                    if (i + 2 >= args.Length) { Console.Error.WriteLine("usage: --make <script.sql> <out.mdf>"); return 2; }
                    return Make(args[i + 1], args[i + 2]);
                case "--help":
                case "-h":
                    Console.WriteLine("usage: SqlServer [--port N] [--data <folder>] [--verbose] | --make <script.sql> <out.mdf>");
                    return 0;
                default:
                    Console.Error.WriteLine("unknown option " + args[i]);
                    return 2;
            }
        }
        var server = new Server(data);
        var listeners = new List<TcpListener>();
        var main = new TcpListener(IPAddress.Loopback, port);
        main.Start();
        listeners.Add(main);
        try
        {
            var v6 = new TcpListener(IPAddress.IPv6Loopback, port);
            v6.Start();
            listeners.Add(v6);
        }
        catch (SocketException) { }
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, data folder {server.DataDir}");
        Console.Out.Flush();
        var threads = listeners.Select(l => new Thread(() => Accept(l, server, verbose)) { IsBackground = true }).ToList();
        threads.ForEach(t => t.Start());
        threads[0].Join();
        return 0;
    }

    static void Accept(TcpListener l, Server server, bool verbose)
    {
        while (true)
        {
            TcpClient c;
            try { c = l.AcceptTcpClient(); }
            catch (SocketException) { continue; }
            try
            {
                c.NoDelay = true;
                var conn = new TdsConnection(c, server, verbose);
                new Thread(conn.Run) { IsBackground = true }.Start();
            }
            catch (Exception e) { Console.Error.WriteLine("connection not started: " + e.Message); c.Close(); }
        }
    }

    /// <summary>--make: runs a script into a new database file.</summary>
    static int Make(string script, string outFile)
    {
        var text = File.ReadAllText(script);
        var batches = SplitGo(text);
        var outPath = Path.GetFullPath(outFile);
        Directory.CreateDirectory(Path.GetDirectoryName(outPath)!);
        if (File.Exists(outPath)) File.Delete(outPath);
        var tmp = Path.Combine(Path.GetTempPath(), "sqlserver-make-" + Environment.ProcessId);
        bool failed = false;
        try
        {
            var server = new Server(tmp);
            var name = Path.GetFileNameWithoutExtension(outPath);
            using (var c = Server.OpenFile(outPath))
            {
                Catalog.EnsureMeta(c);
                Catalog.SetDbInfo(c, name);
            }
            server.Attach(name, outPath, null);
            using var s = new Session(server);
            s.UseDatabase(name, true);
            var sink = new PrintSink();
            s.Sink = sink;
            int n = 0;
            foreach (var (batch, line) in batches)
            {
                n++;
                try { s.ExecuteBatch(batch); }
                catch (SqlError e)
                {
                    Console.Error.WriteLine($"{script}: batch {n} (line {line + e.Line - 1}): error {e.Number}: {e.Message}");
                    failed = true;
                    return 1;
                }
            }
            if (s.TranCount > 0) { Console.Error.WriteLine($"{script}: a transaction was left open"); failed = true; return 1; }
            Server.Exec(s.Conn, "PRAGMA journal_mode=DELETE");
            Server.Exec(s.Conn, "VACUUM");
            Console.WriteLine($"{outPath}: {n} batches run");
            return 0;
        }
        finally
        {
            try { Directory.Delete(tmp, true); } catch (IOException) { }
            // no half-made file is left behind
            if (failed) try { File.Delete(outPath); } catch (IOException) { }
        }
    }

    static List<(string Text, int Line)> SplitGo(string text)
    {
        var list = new List<(string, int)>();
        var lines = text.Replace("\r\n", "\n").Split('\n');
        var cur = new System.Text.StringBuilder();
        int start = 1;
        for (int i = 0; i < lines.Length; i++)
        {
            var m = Regex.Match(lines[i], @"^\s*GO\s*(\d+)?\s*(--.*)?$", RegexOptions.IgnoreCase);
            if (m.Success)
            {
                int times = m.Groups[1].Success ? int.Parse(m.Groups[1].Value) : 1;
                if (cur.ToString().Trim().Length > 0)
                    for (int k = 0; k < times; k++) list.Add((cur.ToString(), start));
                cur.Clear();
                start = i + 2;
                continue;
            }
            cur.Append(lines[i]).Append('\n');
        }
        if (cur.ToString().Trim().Length > 0) list.Add((cur.ToString(), start));
        return list;
    }

    sealed class PrintSink : ISink
    {
        public void ResultSet(List<OutCol> cols, List<object[]> rows) { }
        public void Done(long? count, ushort curCmd, bool inProc) { }
        public void Info(int number, string message, byte severity = 0) { if (number == 0) Console.WriteLine(message); }
        public void EnvDatabase(string newDb, string oldDb) { }
        public void EnvTran(int kind) { }
    }
}
