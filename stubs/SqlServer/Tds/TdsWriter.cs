// Stands in for Microsoft SQL Server (not available on this machine): writes the TDS tokens of one response
// (column metadata, rows, DONE counts, errors, environment changes, return values) and sends them as packets.
using System.Numerics;
using System.Text;
using SqlServerStandIn.Engine;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Tds;

public sealed class TdsWriter : ISink
{
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // SQL_Latin1_General_CP1_CI_AS

    // a response is a list of pieces; DONE tokens are kept apart so their "more" bit can be set at the end
    readonly List<object> _pieces = new();
    sealed class DonePiece { public byte Token; public ushort Status; public ushort Cmd; public ulong Count; }

    MemoryStream _cur = new();
    BinaryWriter W => _w ??= new BinaryWriter(_cur);
    BinaryWriter _w;
    public bool HasError;

    void Cut()
    {
        if (_cur.Length > 0) { _pieces.Add(_cur.ToArray()); _cur = new MemoryStream(); _w = null; }
    }

    public void Raw(byte[] b) => W.Write(b);

    static void BVarChar(BinaryWriter w, string s)
    {
        s ??= "";
        if (s.Length > 255) s = s.Substring(0, 255);
        w.Write((byte)s.Length);
        w.Write(Encoding.Unicode.GetBytes(s));
    }

    static void UsVarChar(BinaryWriter w, string s)
    {
        s ??= "";
        if (s.Length > 65535) s = s.Substring(0, 65535);
        w.Write((ushort)s.Length);
        w.Write(Encoding.Unicode.GetBytes(s));
    }

    static byte[] Build(Action<BinaryWriter> body)
    {
        var ms = new MemoryStream();
        var w = new BinaryWriter(ms);
        body(w);
        return ms.ToArray();
    }

    // ---------------- tokens ----------------
    public void Error(SqlError e, string server) => Message(0xAA, e.Number, e.State, e.Severity, e.Message, server, e.Proc, e.Line);

    public void Message(byte token, int number, byte state, byte severity, string text, string server, string proc, int line)
    {
        if (token == 0xAA) HasError = true;
        var body = Build(b =>
        {
            b.Write(number); b.Write(state); b.Write(severity);
            UsVarChar(b, text); BVarChar(b, server); BVarChar(b, proc); b.Write(line);
        });
        W.Write(token); W.Write((ushort)body.Length); W.Write(body);
    }

    public void EnvChangeString(byte type, string newV, string oldV)
    {
        var body = Build(b => { b.Write(type); BVarChar(b, newV); BVarChar(b, oldV); });
        W.Write((byte)0xE3); W.Write((ushort)body.Length); W.Write(body);
    }

    public void EnvChangeBytes(byte type, byte[] newV, byte[] oldV)
    {
        var body = Build(b => { b.Write(type); b.Write((byte)newV.Length); b.Write(newV); b.Write((byte)oldV.Length); b.Write(oldV); });
        W.Write((byte)0xE3); W.Write((ushort)body.Length); W.Write(body);
    }

    public void LoginAck(uint tdsVersion, string progName)
    {
        var body = Build(b =>
        {
            b.Write((byte)1);
            b.Write((byte)(tdsVersion >> 24)); b.Write((byte)(tdsVersion >> 16)); b.Write((byte)(tdsVersion >> 8)); b.Write((byte)tdsVersion);
            BVarChar(b, progName);
            b.Write(new byte[] { 15, 0, 0x07, 0xD0 }); // 15.0.2000
        });
        W.Write((byte)0xAD); W.Write((ushort)body.Length); W.Write(body);
    }

    public void Sspi(byte[] data)
    {
        W.Write((byte)0xED); W.Write((ushort)data.Length); W.Write(data);
    }

    public void ReturnStatus(int status) { W.Write((byte)0x79); W.Write(status); }

    public void ReturnValue(int ordinal, string name, TypeSpec type, object clrValue)
    {
        W.Write((byte)0xAC);
        W.Write((ushort)ordinal);
        BVarChar(W, name);
        W.Write((byte)0x01);
        W.Write(0u);
        W.Write((ushort)0x0001);
        TypeInfo(W, type);
        Value(W, type, clrValue);
    }

    public void DoneToken(byte token, ushort status, ushort cmd, ulong count)
    {
        Cut();
        _pieces.Add(new DonePiece { Token = token, Status = status, Cmd = cmd, Count = count });
    }

    // ---------------- ISink ----------------
    public bool InRpc;

    public void ResultSet(List<OutCol> cols, List<object[]> rows)
    {
        W.Write((byte)0x81);
        W.Write((ushort)cols.Count);
        foreach (var c in cols)
        {
            W.Write(0u);
            W.Write((ushort)(0x0001 | 0x0008 | (c.Identity ? 0x0010 : 0)));
            TypeInfo(W, c.Type);
            BVarChar(W, c.Name);
        }
        foreach (var row in rows)
        {
            W.Write((byte)0xD1);
            for (int i = 0; i < cols.Count; i++) Value(W, cols[i].Type, row[i]);
        }
    }

    public void Done(long? count, ushort curCmd, bool inProc)
    {
        ushort status = count.HasValue ? (ushort)0x10 : (ushort)0;
        DoneToken(inProc && InRpc ? (byte)0xFF : (byte)0xFD, status, curCmd, (ulong)(count ?? 0));
    }

    public void Info(int number, string message, byte severity = 0) => Message(0xAB, number, 1, severity, message, Environment.MachineName, "", 1);

    public void EnvDatabase(string newDb, string oldDb)
    {
        EnvChangeString(1, newDb, oldDb);
        Info(5701, $"Changed database context to '{newDb}'.");
    }

    public static ulong TranId;
    byte[] _tranDesc = new byte[8];

    public void EnvTran(int kind)
    {
        if (kind == 8)
        {
            _tranDesc = BitConverter.GetBytes(Interlocked.Increment(ref TranId));
            EnvChangeBytes(8, _tranDesc, Array.Empty<byte>());
        }
        else EnvChangeBytes((byte)kind, Array.Empty<byte>(), _tranDesc);
    }

    // ---------------- types ----------------
    static bool Plp(TypeSpec t) =>
        t.Name is "ntext" or "text" or "xml" or "image" or "sql_variant" || (t.IsString && (t.Length > 4000 || t.Length == int.MaxValue)) || (t.IsBinary && (t.Length > 8000 || t.Length == int.MaxValue));

    public static int DecimalSize(int p) => p <= 9 ? 5 : p <= 19 ? 9 : p <= 28 ? 13 : 17;

    public static void TypeInfo(BinaryWriter w, TypeSpec t)
    {
        switch (t.Name)
        {
            case "int": w.Write((byte)0x26); w.Write((byte)4); return;
            case "bigint": w.Write((byte)0x26); w.Write((byte)8); return;
            case "smallint": w.Write((byte)0x26); w.Write((byte)2); return;
            case "tinyint": w.Write((byte)0x26); w.Write((byte)1); return;
            case "bit": w.Write((byte)0x68); w.Write((byte)1); return;
            case "float": w.Write((byte)0x6D); w.Write((byte)8); return;
            case "real": w.Write((byte)0x6D); w.Write((byte)4); return;
            case "money": w.Write((byte)0x6E); w.Write((byte)8); return;
            case "smallmoney": w.Write((byte)0x6E); w.Write((byte)4); return;
            case "decimal":
            case "numeric":
                {
                    int p = Math.Clamp(t.Precision < 0 ? 18 : t.Precision, 1, 38);
                    int s = Math.Clamp(t.Scale < 0 ? 0 : t.Scale, 0, p);
                    w.Write(t.Name == "decimal" ? (byte)0x6A : (byte)0x6C); w.Write((byte)DecimalSize(p)); w.Write((byte)p); w.Write((byte)s);
                    return;
                }
            case "uniqueidentifier": w.Write((byte)0x24); w.Write((byte)16); return;
        }
        if (t.IsDate) { w.Write((byte)0x6F); w.Write((byte)8); return; }
        if (t.IsBinary)
        {
            w.Write((byte)0xA5);
            w.Write(Plp(t) ? (ushort)0xFFFF : (ushort)Math.Clamp(t.Length < 1 ? 8000 : t.Length, 1, 8000));
            return;
        }
        // every character type goes out as nvarchar
        w.Write((byte)0xE7);
        w.Write(Plp(t) ? (ushort)0xFFFF : (ushort)(Math.Clamp(t.Length < 1 ? 4000 : t.Length, 1, 4000) * 2));
        w.Write(Collation);
    }

    public static void Value(BinaryWriter w, TypeSpec t, object v)
    {
        switch (t.Name)
        {
            case "int": if (v == null) w.Write((byte)0); else { w.Write((byte)4); w.Write(Convert.ToInt32(v)); } return;
            case "bigint": if (v == null) w.Write((byte)0); else { w.Write((byte)8); w.Write(Convert.ToInt64(v)); } return;
            case "smallint": if (v == null) w.Write((byte)0); else { w.Write((byte)2); w.Write(Convert.ToInt16(v)); } return;
            case "tinyint": if (v == null) w.Write((byte)0); else { w.Write((byte)1); w.Write(Convert.ToByte(v)); } return;
            case "bit": if (v == null) w.Write((byte)0); else { w.Write((byte)1); w.Write(Convert.ToBoolean(v) ? (byte)1 : (byte)0); } return;
            case "float": if (v == null) w.Write((byte)0); else { w.Write((byte)8); w.Write(Convert.ToDouble(v)); } return;
            case "real": if (v == null) w.Write((byte)0); else { w.Write((byte)4); w.Write(Convert.ToSingle(v)); } return;
            case "money":
            case "smallmoney":
                {
                    if (v == null) { w.Write((byte)0); return; }
                    var units = (long)Math.Round(Convert.ToDecimal(v) * 10000m);
                    if (t.Name == "smallmoney") { w.Write((byte)4); w.Write((int)units); return; }
                    w.Write((byte)8); w.Write((int)(units >> 32)); w.Write((uint)(units & 0xFFFFFFFF));
                    return;
                }
            case "decimal":
            case "numeric":
                {
                    if (v == null) { w.Write((byte)0); return; }
                    int p = Math.Clamp(t.Precision < 0 ? 18 : t.Precision, 1, 38);
                    int s = Math.Clamp(t.Scale < 0 ? 0 : t.Scale, 0, p);
                    var d = Math.Round(Convert.ToDecimal(v), s);
                    var size = DecimalSize(p);
                    var unscaled = BigInteger.Abs(new BigInteger(d * Pow10(s)));
                    var bytes = unscaled.ToByteArray(isUnsigned: true, isBigEndian: false);
                    if (bytes.Length > size - 1) throw new SqlError(8115, "Arithmetic overflow error converting numeric to data type numeric.");
                    w.Write((byte)size);
                    w.Write(d < 0 ? (byte)0 : (byte)1);
                    w.Write(bytes);
                    for (int i = bytes.Length; i < size - 1; i++) w.Write((byte)0);
                    return;
                }
            case "uniqueidentifier":
                if (v == null) w.Write((byte)0); else { w.Write((byte)16); w.Write(((Guid)v).ToByteArray()); }
                return;
        }
        if (t.IsDate)
        {
            if (v == null) { w.Write((byte)0); return; }
            var dt = (DateTime)v;
            var days = (int)(dt.Date - new DateTime(1900, 1, 1)).TotalDays;
            var ticks = (uint)Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3);
            w.Write((byte)8); w.Write(days); w.Write(ticks);
            return;
        }
        byte[] data = v switch
        {
            null => null,
            byte[] b => b,
            string s when t.IsBinary => Encoding.Unicode.GetBytes(s),
            string s => Encoding.Unicode.GetBytes(s),
            _ => Encoding.Unicode.GetBytes(Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture) ?? "")
        };
        if (Plp(t))
        {
            if (data == null) { w.Write(0xFFFFFFFFFFFFFFFFUL); return; }
            w.Write((ulong)data.Length);
            if (data.Length > 0) { w.Write((uint)data.Length); w.Write(data); }
            w.Write(0u);
            return;
        }
        if (data == null) { w.Write((ushort)0xFFFF); return; }
        w.Write((ushort)data.Length);
        w.Write(data);
    }

    static decimal Pow10(int s) { decimal r = 1; for (int i = 0; i < s; i++) r *= 10; return r; }

    // ---------------- sending ----------------
    public byte[] Finish()
    {
        Cut();
        var ms = new MemoryStream();
        int lastDone = _pieces.FindLastIndex(p => p is DonePiece);
        for (int i = 0; i < _pieces.Count; i++)
        {
            if (_pieces[i] is byte[] b) ms.Write(b);
            else
            {
                var d = (DonePiece)_pieces[i];
                var st = d.Status;
                if (i != lastDone) st |= 0x01;
                ms.WriteByte(d.Token);
                ms.Write(BitConverter.GetBytes(st));
                ms.Write(BitConverter.GetBytes(d.Cmd));
                ms.Write(BitConverter.GetBytes(d.Count));
            }
        }
        _pieces.Clear();
        return ms.ToArray();
    }
}
