// Stands in for Microsoft SQL Server (not available on this machine): one TDS connection (PRELOGIN without TLS,
// LOGIN7 with a SQL login or Windows sign-in through NTLM, SQL batches, RPC, transaction manager requests).
using System.Buffers.Binary;
using System.Net.Sockets;
using System.Text;
using SqlServerStandIn.Engine;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Tds;

public sealed class TdsConnection
{
    readonly TcpClient _client;
    readonly NetworkStream _net;
    readonly Server _server;
    readonly Session _session;
    readonly bool _verbose;
    int _packetSize = 4096;
    byte _packetId;
    uint _tdsVersion = 0x74000004;
    string _pendingDb, _pendingAttach;
    bool _loggedIn;

    public TdsConnection(TcpClient client, Server server, bool verbose)
    {
        _client = client;
        _net = client.GetStream();
        _server = server;
        _session = new Session(server);
        _verbose = verbose;
    }

    void Log(string s) { if (_verbose) Console.Error.WriteLine($"[{_session.Spid}] {s}"); }

    public void Run()
    {
        try
        {
            while (true)
            {
                var msg = ReadMessage(out var type, out var status);
                if (msg == null) break;
                try
                {
                    Dispatch(msg, type, status);
                }
                catch (Exception e) when (e is not IOException and not SocketException and not ObjectDisposedException)
                {
                    // never let one request take the server down: the client gets an error and the connection goes on
                    var w = new TdsWriter();
                    w.Error(Internal(e), Environment.MachineName);
                    w.DoneToken(0xFD, 0x02, 0, 0);
                    Send(w.Finish());
                }
            }
        }
        catch (IOException) { }
        catch (SocketException) { }
        catch (ObjectDisposedException) { }
        catch (Exception e) { Log("connection ended: " + e); }
        finally
        {
            try { _session.Dispose(); } catch (Exception) { }
            _client.Close();
        }
    }

    void Dispatch(byte[] msg, byte type, byte status)
    {
                switch (type)
                {
                    case 0x12: PreLogin(msg); break;
                    case 0x10: Login(msg); break;
                    case 0x11: SspiContinue(msg); break;
                    case 0x01: Batch(msg, status); break;
                    case 0x03: Rpc(msg, status); break;
                    case 0x0E: Tm(msg, status); break;
                    case 0x06:
                        {
                            var w = new TdsWriter();
                            w.DoneToken(0xFD, 0x20, 0, 0);
                            Send(w.Finish());
                            break;
                        }
                    default:
                        {
                            var w = new TdsWriter();
                            w.Error(new SqlError(4002, $"The incoming tabular data stream (TDS) protocol stream is incorrect (packet type {type})."), Environment.MachineName);
                            w.DoneToken(0xFD, 0x02, 0, 0);
                            Send(w.Finish());
                            break;
                        }
                }
    }

    // ---------------- packets ----------------
    byte[] ReadExact(int n)
    {
        var buf = new byte[n];
        int got = 0;
        while (got < n)
        {
            int r = _net.Read(buf, got, n - got);
            if (r <= 0) return null;
            got += r;
        }
        return buf;
    }

    byte[] ReadMessage(out byte type, out byte firstStatus)
    {
        type = 0; firstStatus = 0;
        var ms = new MemoryStream();
        bool first = true;
        while (true)
        {
            var h = ReadExact(8);
            if (h == null) return null;
            if (first) { type = h[0]; firstStatus = h[1]; first = false; }
            int len = (h[2] << 8) | h[3];
            if (len < 8) return null;
            var body = ReadExact(len - 8);
            if (body == null) return null;
            ms.Write(body);
            if ((h[1] & 0x01) != 0) break;
        }
        return ms.ToArray();
    }

    void Send(byte[] data, byte type = 0x04)
    {
        int max = Math.Max(512, _packetSize) - 8;
        int off = 0;
        do
        {
            int n = Math.Min(max, data.Length - off);
            bool last = off + n >= data.Length;
            var pkt = new byte[n + 8];
            pkt[0] = type;
            pkt[1] = last ? (byte)1 : (byte)0;
            BinaryPrimitives.WriteUInt16BigEndian(pkt.AsSpan(2), (ushort)(n + 8));
            BinaryPrimitives.WriteUInt16BigEndian(pkt.AsSpan(4), (ushort)_session.Spid);
            pkt[6] = ++_packetId;
            Array.Copy(data, off, pkt, 8, n);
            _net.Write(pkt);
            off += n;
        } while (off < data.Length);
        _net.Flush();
    }

    // ---------------- PRELOGIN ----------------
    void PreLogin(byte[] msg)
    {
        // VERSION 15.0.2000, ENCRYPTION = not supported, INSTOPT ok, THREADID empty, MARS off
        var opts = new List<(byte Token, byte[] Data)>
        {
            (0x00, new byte[] { 15, 0, 0x07, 0xD0, 0, 0 }),
            (0x01, new byte[] { 0x02 }),
            (0x02, new byte[] { 0x00 }),
            (0x03, Array.Empty<byte>()),
            (0x04, new byte[] { 0x00 }),
        };
        int offset = opts.Count * 5 + 1;
        var ms = new MemoryStream();
        foreach (var (t, d) in opts)
        {
            ms.WriteByte(t);
            ms.WriteByte((byte)(offset >> 8)); ms.WriteByte((byte)offset);
            ms.WriteByte((byte)(d.Length >> 8)); ms.WriteByte((byte)d.Length);
            offset += d.Length;
        }
        ms.WriteByte(0xFF);
        foreach (var (_, d) in opts) ms.Write(d);
        Send(ms.ToArray());
    }

    // ---------------- LOGIN7 ----------------
    static string Str(byte[] m, int at)
    {
        int off = BitConverter.ToUInt16(m, at), len = BitConverter.ToUInt16(m, at + 2);
        if (len == 0 || off + len * 2 > m.Length) return "";
        return Encoding.Unicode.GetString(m, off, len * 2);
    }

    void Login(byte[] m)
    {
        _tdsVersion = BinaryPrimitives.ReadUInt32LittleEndian(m.AsSpan(4));
        var ps = BitConverter.ToInt32(m, 8);
        if (ps >= 512 && ps <= 32767) _packetSize = ps;
        byte flags2 = m[25];
        bool integrated = (flags2 & 0x80) != 0;
        _session.HostName = Str(m, 36);
        var user = Str(m, 40);
        _session.AppName = Str(m, 48);
        _pendingDb = Str(m, 68);
        _pendingAttach = m.Length >= 86 ? Str(m, 82) : "";
        Log($"LOGIN7 tds=0x{_tdsVersion:X8} user='{user}' integrated={integrated} db='{_pendingDb}' attach='{_pendingAttach}' app='{_session.AppName}'");
        if (integrated)
        {
            int sspiOff = BitConverter.ToUInt16(m, 78), sspiLen = BitConverter.ToUInt16(m, 80);
            if (sspiLen == 0xFFFF && m.Length >= 94) sspiLen = BitConverter.ToInt32(m, 90);
            var token = sspiLen > 0 && sspiOff + sspiLen <= m.Length ? m.AsSpan(sspiOff, sspiLen).ToArray() : Array.Empty<byte>();
            var w = new TdsWriter();
            var challenge = Ntlm.Challenge(token, out var spnego);
            Log($"SSPI: client token {token.Length} bytes ({(spnego ? "SPNEGO" : "raw NTLM")}), sending challenge");
            w.Sspi(challenge);
            Send(w.Finish());
            return;
        }
        _session.Login = string.IsNullOrEmpty(user) ? "sa" : user;
        CompleteLogin();
    }

    void SspiContinue(byte[] msg)
    {
        var who = Ntlm.UserOf(msg);
        Log($"SSPI: AUTHENTICATE from '{who}' accepted");
        _session.Login = string.IsNullOrEmpty(who) ? Environment.UserName : who;
        CompleteLogin();
    }

    void CompleteLogin()
    {
        var w = new TdsWriter();
        _session.Sink = null;
        try
        {
            _session.UseDatabase(string.IsNullOrEmpty(_pendingDb) ? "master" : _pendingDb, true, _pendingAttach);
        }
        catch (Exception ex) when (ex is SqlError || ex is Microsoft.Data.Sqlite.SqliteException || ex is IOException || ex is UnauthorizedAccessException)
        {
            var e = ex as SqlError ?? new SqlError(4060, $"Cannot open database \"{_pendingDb}\" requested by the login. The login failed. ({ex.Message})", 11);
            Log($"login failed: {e.Number} {e.Message}");
            w.Error(e, Environment.MachineName);
            w.Error(new SqlError(18456, $"Login failed for user '{_session.Login}'.", 14), Environment.MachineName);
            w.DoneToken(0xFD, 0x02, 0, 0);
            Send(w.Finish());
            return;
        }
        _loggedIn = true;
        w.EnvChangeString(1, _session.DatabaseName, "master");
        w.Info(5701, $"Changed database context to '{_session.DatabaseName}'.");
        w.EnvChangeBytes(7, TdsWriter.Collation, Array.Empty<byte>());
        w.EnvChangeString(2, "us_english", "");
        w.Info(5703, "Changed language setting to us_english.");
        uint ver = _tdsVersion >= 0x74000004u ? 0x74000004u : _tdsVersion >= 0x730B0003u ? 0x730B0003u : _tdsVersion >= 0x730A0003u ? 0x730A0003u : 0x72090002u;
        w.LoginAck(ver, "Microsoft SQL Server");
        w.EnvChangeString(4, _packetSize.ToString(), "4096");
        w.DoneToken(0xFD, 0, 0, 0);
        Send(w.Finish());
    }

    // ---------------- requests ----------------
    int SkipHeaders(byte[] m)
    {
        if (m.Length < 4) return 0;
        int total = BitConverter.ToInt32(m, 0);
        // TDS 7.2+: ALL_HEADERS; its length is at least 4 and covers itself
        if (total >= 4 && total <= m.Length && total < 0x1000) return total;
        return 0;
    }

    void ResetIfAsked(byte status)
    {
        if ((status & 0x08) != 0 || (status & 0x10) != 0)
        {
            Log("reset connection");
            _session.Reset((status & 0x10) != 0);
        }
    }

    void Batch(byte[] m, byte status)
    {
        var w = new TdsWriter();
        _session.Sink = w;
        if (!_loggedIn) { NotLoggedIn(w); return; }
        try
        {
            ResetIfAsked(status);
            int off = SkipHeaders(m);
            var sql = Encoding.Unicode.GetString(m, off, m.Length - off);
            Log("BATCH " + Short(sql));
            _session.ExecuteBatch(sql);
            w.DoneToken(0xFD, 0, 0, 0);
        }
        catch (SqlError e) { Fail(w, e, 0xFD); }
        catch (Exception e) { Fail(w, Internal(e), 0xFD); }
        Send(w.Finish());
    }

    void NotLoggedIn(TdsWriter w)
    {
        w.Error(new SqlError(18456, "Login failed: the connection has not signed in."), Environment.MachineName);
        w.DoneToken(0xFD, 0x02, 0, 0);
        Send(w.Finish());
    }

    SqlError Internal(Exception e)
    {
        Log("internal error: " + e);
        if (e is Microsoft.Data.Sqlite.SqliteException se) return _session.MapError(se, "SELECT");
        return new SqlError(50000, "The SQL Server stand-in could not run this: " + e.Message);
    }

    void Fail(TdsWriter w, SqlError e, byte doneToken)
    {
        Log($"error {e.Number}: {e.Message}");
        w.Error(e, Environment.MachineName);
        w.DoneToken(doneToken, 0x02, 0, 0);
    }

    static string Short(string s)
    {
        s = s.Replace("\r", " ").Replace("\n", " ");
        return s.Length > 300 ? s.Substring(0, 300) + "..." : s;
    }

    void Tm(byte[] m, byte status)
    {
        var w = new TdsWriter();
        _session.Sink = w;
        if (!_loggedIn) { NotLoggedIn(w); return; }
        try
        {
            ResetIfAsked(status);
            int off = SkipHeaders(m);
            ushort req = BitConverter.ToUInt16(m, off);
            Log("TM request " + req);
            switch (req)
            {
                case 5: _session.BeginTran(); break;
                case 7:
                    _session.CommitTran();
                    if (off + 2 < m.Length)
                    {
                        int nameLen = m[off + 2];
                        int fl = off + 3 + nameLen * 2;
                        if (fl < m.Length && (m[fl] & 0x01) != 0) _session.BeginTran();
                    }
                    break;
                case 8:
                    _session.RollbackTran();
                    if (off + 2 < m.Length)
                    {
                        int nameLen = m[off + 2];
                        int fl = off + 3 + nameLen * 2;
                        if (fl < m.Length && (m[fl] & 0x01) != 0) _session.BeginTran();
                    }
                    break;
                case 9: break; // save transaction
                case 0: // get DTC address
                case 1: // propagate
                default:
                    throw new SqlError(8525, "Distributed transactions are not supported by this server.");
            }
            w.DoneToken(0xFD, 0, 0, 0);
        }
        catch (SqlError e) { Fail(w, e, 0xFD); }
        catch (Exception e) { Fail(w, Internal(e), 0xFD); }
        Send(w.Finish());
    }

    void Rpc(byte[] m, byte status)
    {
        var w = new TdsWriter { InRpc = true };
        _session.Sink = w;
        if (!_loggedIn) { NotLoggedIn(w); return; }
        try
        {
            ResetIfAsked(status);
            int off = SkipHeaders(m);
            var r = new TdsReader(m, off);
            bool firstCall = true;
            while (!r.End)
            {
                if (!firstCall)
                {
                    var sep = r.Byte();
                    if (sep != 0x80 && sep != 0xFF && sep != 0xFE) break;
                }
                firstCall = false;
                string proc;
                ushort nameLen = r.UShort();
                if (nameLen == 0xFFFF)
                {
                    var id = r.UShort();
                    proc = id switch
                    {
                        1 => "sp_cursor", 2 => "sp_cursoropen", 3 => "sp_cursorprepare", 4 => "sp_cursorexecute", 5 => "sp_cursorprepexec",
                        6 => "sp_cursorunprepare", 7 => "sp_cursorfetch", 8 => "sp_cursoroption", 9 => "sp_cursorclose",
                        10 => "sp_executesql", 11 => "sp_prepare", 12 => "sp_execute", 13 => "sp_prepexec", 14 => "sp_prepexecrpc", 15 => "sp_unprepare",
                        _ => "sp_unknown" + id
                    };
                }
                else proc = r.Unicode(nameLen);
                r.UShort(); // option flags
                var ps = new List<RpcParam>();
                var tdsTypes = new List<TdsReader.TypeInfo>();
                while (!r.End && r.Peek() is not (0x80 or 0xFF or 0xFE))
                {
                    var pn = r.Unicode(r.Byte());
                    var pstatus = r.Byte();
                    var ti = r.ReadTypeInfo();
                    var val = r.ReadValue(ti);
                    ps.Add(new RpcParam
                    {
                        Name = pn.ToLowerInvariant(),
                        OriginalName = pn,
                        Value = Conv.FromClr(val),
                        Type = ti.Spec,
                        Output = (pstatus & 0x01) != 0,
                        IsDefault = (pstatus & 0x02) != 0
                    });
                    tdsTypes.Add(ti);
                }
                Log("RPC " + proc + " (" + string.Join(", ", ps.Select(p => p.Name + (p.Output ? " out" : "") + "=" + Short(Convert.ToString(p.Value) ?? "NULL"))) + ")");
                int rs;
                try
                {
                    rs = _session.ExecuteRpc(proc, ps);
                }
                catch (SqlError e)
                {
                    Log($"error {e.Number}: {e.Message}");
                    w.Error(e, Environment.MachineName);
                    w.ReturnStatus(-6);
                    w.DoneToken(0xFE, 0x02, 0xE0, 0);
                    continue;
                }
                w.ReturnStatus(rs);
                for (int i = 0; i < ps.Count; i++)
                {
                    if (!ps[i].Output) continue;
                    var t = ps[i].Type ?? TypeSpec.Of("nvarchar", 4000);
                    object clr;
                    try { clr = ps[i].Result == null ? null : Conv.ToClr(ps[i].Result, t); }
                    catch (SqlError) { clr = null; }
                    w.ReturnValue(i, ps[i].OriginalName ?? "", t, clr);
                }
                w.DoneToken(0xFE, 0, 0xE0, 0);
            }
        }
        catch (SqlError e) { Fail(w, e, 0xFE); }
        catch (Exception e) { Fail(w, Internal(e), 0xFE); }
        Send(w.Finish());
    }
}
