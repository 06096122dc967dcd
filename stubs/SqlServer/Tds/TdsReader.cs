// Stands in for Microsoft SQL Server (not available on this machine): reads RPC parameters (TYPE_INFO and values)
// as the client's SqlClient writes them.
using System.Numerics;
using System.Text;
using SqlServerStandIn.Engine;
using SqlServerStandIn.Sql;

namespace SqlServerStandIn.Tds;

public sealed class TdsReader
{
    readonly byte[] _b;
    int _p;

    public TdsReader(byte[] b, int start) { _b = b; _p = start; }

    public bool End => _p >= _b.Length;
    public byte Peek() => _b[_p];
    public byte Byte() => _b[_p++];
    public ushort UShort() { var v = BitConverter.ToUInt16(_b, _p); _p += 2; return v; }
    public int Int() { var v = BitConverter.ToInt32(_b, _p); _p += 4; return v; }
    public uint UInt() { var v = BitConverter.ToUInt32(_b, _p); _p += 4; return v; }
    public ulong ULong() { var v = BitConverter.ToUInt64(_b, _p); _p += 8; return v; }
    public byte[] Bytes(int n) { var v = _b.AsSpan(_p, n).ToArray(); _p += n; return v; }
    public string Unicode(int chars) { var s = Encoding.Unicode.GetString(_b, _p, chars * 2); _p += chars * 2; return s; }

    public sealed class TypeInfo
    {
        public byte Type;
        public int MaxLen;
        public byte Precision, Scale;
        public bool Plp;
        public TypeSpec Spec;
    }

    public TypeInfo ReadTypeInfo()
    {
        var t = new TypeInfo { Type = Byte() };
        switch (t.Type)
        {
            case 0x26: t.MaxLen = Byte(); t.Spec = TypeSpec.Of(t.MaxLen switch { 1 => "tinyint", 2 => "smallint", 4 => "int", _ => "bigint" }); break;
            case 0x68: t.MaxLen = Byte(); t.Spec = TypeSpec.Of("bit"); break;
            case 0x6D: t.MaxLen = Byte(); t.Spec = TypeSpec.Of(t.MaxLen == 4 ? "real" : "float"); break;
            case 0x6E: t.MaxLen = Byte(); t.Spec = TypeSpec.Of(t.MaxLen == 4 ? "smallmoney" : "money"); break;
            case 0x6F: t.MaxLen = Byte(); t.Spec = TypeSpec.Of(t.MaxLen == 4 ? "smalldatetime" : "datetime"); break;
            case 0x24: t.MaxLen = Byte(); t.Spec = TypeSpec.Of("uniqueidentifier"); break;
            case 0x6A:
            case 0x6C:
                t.MaxLen = Byte(); t.Precision = Byte(); t.Scale = Byte();
                t.Spec = TypeSpec.Of(t.Type == 0x6A ? "decimal" : "numeric", -1, t.Precision, t.Scale);
                break;
            case 0xE7: case 0xA7: case 0xEF: case 0xAF:
                {
                    t.MaxLen = UShort(); Bytes(5);
                    t.Plp = t.MaxLen == 0xFFFF;
                    bool uni = t.Type is 0xE7 or 0xEF;
                    var name = t.Type switch { 0xE7 => "nvarchar", 0xA7 => "varchar", 0xEF => "nchar", _ => "char" };
                    t.Spec = TypeSpec.Of(name, t.Plp ? int.MaxValue : Math.Max(1, uni ? t.MaxLen / 2 : t.MaxLen));
                    break;
                }
            case 0xA5: case 0xAD:
                t.MaxLen = UShort(); t.Plp = t.MaxLen == 0xFFFF;
                t.Spec = TypeSpec.Of(t.Type == 0xA5 ? "varbinary" : "binary", t.Plp ? int.MaxValue : Math.Max(1, t.MaxLen));
                break;
            case 0x22: case 0x23: case 0x63:
                t.MaxLen = Int();
                if (t.Type != 0x22) Bytes(5);
                t.Spec = TypeSpec.Of(t.Type switch { 0x22 => "image", 0x23 => "text", _ => "ntext" }, int.MaxValue);
                break;
            case 0x28: t.Spec = TypeSpec.Of("date"); break;
            case 0x29: t.Scale = Byte(); t.Spec = TypeSpec.Of("time"); break;
            case 0x2A: t.Scale = Byte(); t.Spec = TypeSpec.Of("datetime2"); break;
            case 0x2B: t.Scale = Byte(); t.Spec = TypeSpec.Of("datetimeoffset"); break;
            case 0x30: t.MaxLen = 1; t.Spec = TypeSpec.Of("tinyint"); break;
            case 0x32: t.MaxLen = 1; t.Spec = TypeSpec.Of("bit"); break;
            case 0x34: t.MaxLen = 2; t.Spec = TypeSpec.Of("smallint"); break;
            case 0x38: t.MaxLen = 4; t.Spec = TypeSpec.Of("int"); break;
            case 0x7F: t.MaxLen = 8; t.Spec = TypeSpec.Of("bigint"); break;
            case 0x3E: t.MaxLen = 8; t.Spec = TypeSpec.Of("float"); break;
            case 0x3B: t.MaxLen = 4; t.Spec = TypeSpec.Of("real"); break;
            case 0x3D: t.MaxLen = 8; t.Spec = TypeSpec.Of("datetime"); break;
            case 0x3A: t.MaxLen = 4; t.Spec = TypeSpec.Of("smalldatetime"); break;
            case 0x3C: t.MaxLen = 8; t.Spec = TypeSpec.Of("money"); break;
            case 0x7A: t.MaxLen = 4; t.Spec = TypeSpec.Of("smallmoney"); break;
            case 0x1F: t.Spec = TypeSpec.Of("int"); break; // NULLTYPE
            case 0xF1:
                if (Byte() != 0) { Unicode(Byte()); Unicode(Byte()); Unicode(UShort()); }
                t.Plp = true; t.Spec = TypeSpec.Of("xml");
                break;
            default:
                throw new SqlError(8009, $"The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect: parameter type 0x{t.Type:X2} is not supported by this server.");
        }
        return t;
    }

    byte[] Plp()
    {
        var total = ULong();
        if (total == 0xFFFFFFFFFFFFFFFF) return null;
        var ms = new MemoryStream();
        while (true)
        {
            var n = UInt();
            if (n == 0) break;
            ms.Write(_b, _p, (int)n);
            _p += (int)n;
        }
        return ms.ToArray();
    }

    static DateTime FromDays(int days) => new DateTime(1, 1, 1).AddDays(days);

    static TimeSpan Time(byte[] b, int scale)
    {
        ulong v = 0;
        for (int i = b.Length - 1; i >= 0; i--) v = (v << 8) | b[i];
        for (int i = scale; i < 7; i++) v *= 10;
        return TimeSpan.FromTicks((long)v);
    }

    static int TimeLen(int scale) => scale <= 2 ? 3 : scale <= 4 ? 4 : 5;

    public object ReadValue(TypeInfo t)
    {
        switch (t.Type)
        {
            case 0x26:
                {
                    var n = Byte();
                    return n switch { 0 => null, 1 => Byte(), 2 => (short)UShort(), 4 => Int(), _ => (long)ULong() };
                }
            case 0x68: { var n = Byte(); return n == 0 ? null : Byte() != 0; }
            case 0x6D:
                {
                    var n = Byte();
                    if (n == 0) return null;
                    if (n == 4) { var f = BitConverter.ToSingle(_b, _p); _p += 4; return f; }
                    var d = BitConverter.ToDouble(_b, _p); _p += 8; return d;
                }
            case 0x6E:
                {
                    var n = Byte();
                    if (n == 0) return null;
                    if (n == 4) return Int() / 10000m;
                    long hi = Int(); long lo = UInt();
                    return ((hi << 32) | lo) / 10000m;
                }
            case 0x6F:
                {
                    var n = Byte();
                    if (n == 0) return null;
                    if (n == 4) { var days = UShort(); var mins = UShort(); return new DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins); }
                    var d = Int(); var ticks = UInt();
                    return new DateTime(1900, 1, 1).AddDays(d).AddMilliseconds(Math.Round(ticks / 0.3));
                }
            case 0x24: { var n = Byte(); return n == 0 ? null : new Guid(Bytes(16)); }
            case 0x6A:
            case 0x6C:
                {
                    var n = Byte();
                    if (n == 0) return null;
                    var sign = Byte();
                    var mag = new BigInteger(Bytes(n - 1), isUnsigned: true, isBigEndian: false);
                    var d = (decimal)mag;
                    for (int i = 0; i < t.Scale; i++) d /= 10;
                    return sign == 0 ? -d : d;
                }
            case 0xE7: case 0xA7: case 0xEF: case 0xAF:
                {
                    byte[] data;
                    if (t.Plp) data = Plp();
                    else { var n = UShort(); data = n == 0xFFFF ? null : Bytes(n); }
                    if (data == null) return null;
                    return t.Type is 0xE7 or 0xEF ? Encoding.Unicode.GetString(data) : Encoding.Latin1.GetString(data);
                }
            case 0xA5: case 0xAD:
                {
                    if (t.Plp) return Plp();
                    var n = UShort();
                    return n == 0xFFFF ? null : Bytes(n);
                }
            case 0x22: case 0x23: case 0x63:
                {
                    var n = Int();
                    if (n == -1) return null;
                    var data = Bytes(n);
                    return t.Type switch { 0x22 => data, 0x23 => Encoding.Latin1.GetString(data), _ => Encoding.Unicode.GetString(data) };
                }
            case 0x28: { var n = Byte(); if (n == 0) return null; var b = Bytes(3); return FromDays(b[0] | b[1] << 8 | b[2] << 16); }
            case 0x29: { var n = Byte(); if (n == 0) return null; return Time(Bytes(n), t.Scale); }
            case 0x2A:
                {
                    var n = Byte(); if (n == 0) return null;
                    var tl = TimeLen(t.Scale);
                    var time = Time(Bytes(tl), t.Scale);
                    var b = Bytes(3);
                    return FromDays(b[0] | b[1] << 8 | b[2] << 16).Add(time);
                }
            case 0x2B:
                {
                    var n = Byte(); if (n == 0) return null;
                    var tl = TimeLen(t.Scale);
                    var time = Time(Bytes(tl), t.Scale);
                    var b = Bytes(3);
                    var off = (short)UShort();
                    return new DateTimeOffset(FromDays(b[0] | b[1] << 8 | b[2] << 16).Add(time), TimeSpan.Zero).ToOffset(TimeSpan.FromMinutes(off));
                }
            case 0x30: return Byte();
            case 0x32: return Byte() != 0;
            case 0x34: return (short)UShort();
            case 0x38: return Int();
            case 0x7F: return (long)ULong();
            case 0x3E: { var d = BitConverter.ToDouble(_b, _p); _p += 8; return d; }
            case 0x3B: { var f = BitConverter.ToSingle(_b, _p); _p += 4; return f; }
            case 0x3D: { var d = Int(); var ticks = UInt(); return new DateTime(1900, 1, 1).AddDays(d).AddMilliseconds(Math.Round(ticks / 0.3)); }
            case 0x3A: { var days = UShort(); var mins = UShort(); return new DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins); }
            case 0x3C: { long hi = Int(); long lo = UInt(); return ((hi << 32) | lo) / 10000m; }
            case 0x7A: return Int() / 10000m;
            case 0x1F: return null;
            case 0xF1: { var d = Plp(); return d == null ? null : Encoding.Unicode.GetString(d); }
        }
        throw new SqlError(8009, "Unsupported parameter type.");
    }
}
