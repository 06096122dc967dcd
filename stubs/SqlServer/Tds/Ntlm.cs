// Stands in for Microsoft SQL Server (not available on this machine): the server side of Windows sign-in
// (Integrated Security). The client's SPNEGO/NTLM NEGOTIATE gets an NTLM CHALLENGE back; its AUTHENTICATE is
// accepted whoever it names (a plain sign-in stand-in: no password is checked).
using System.Text;

namespace SqlServerStandIn.Tds;

public static class Ntlm
{
    static readonly byte[] NtlmOid = { 0x06, 0x0A, 0x2B, 0x06, 0x01, 0x04, 0x01, 0x82, 0x37, 0x02, 0x02, 0x0A };
    static readonly byte[] Signature = Encoding.ASCII.GetBytes("NTLMSSP\0");

    /// <summary>Answers the first token of the exchange. spnego: whether the client wrapped NTLM in SPNEGO.</summary>
    public static byte[] Challenge(byte[] clientToken, out bool spnego)
    {
        var ntlm = FindNtlm(clientToken);
        spnego = !StartsWith(clientToken, Signature);
        uint clientFlags = ntlm != null && ntlm.Length >= 16 ? BitConverter.ToUInt32(ntlm, 12) : 0xE2088297;
        var challenge = BuildChallenge(clientFlags);
        return spnego ? WrapResponse(challenge) : challenge;
    }

    /// <summary>The "DOMAIN\user" an AUTHENTICATE message names (or null).</summary>
    public static string UserOf(byte[] token)
    {
        var m = FindNtlm(token);
        if (m == null || m.Length < 44 || BitConverter.ToUInt32(m, 8) != 3) return null;
        string Field(int at)
        {
            int len = BitConverter.ToUInt16(m, at), off = BitConverter.ToInt32(m, at + 4);
            if (len == 0 || off < 0 || off + len > m.Length) return "";
            uint flags = BitConverter.ToUInt32(m, 60);
            return (flags & 1) != 0 ? Encoding.Unicode.GetString(m, off, len) : Encoding.ASCII.GetString(m, off, len);
        }
        try
        {
            var domain = Field(28);
            var user = Field(36);
            return string.IsNullOrEmpty(domain) ? user : domain + "\\" + user;
        }
        catch (ArgumentException) { return null; }
    }

    static bool StartsWith(byte[] a, byte[] p) => a.Length >= p.Length && a.AsSpan(0, p.Length).SequenceEqual(p);

    static byte[] FindNtlm(byte[] token)
    {
        for (int i = 0; i + Signature.Length <= token.Length; i++)
            if (token.AsSpan(i, Signature.Length).SequenceEqual(Signature))
                return token.AsSpan(i).ToArray();
        return null;
    }

    static byte[] BuildChallenge(uint clientFlags)
    {
        const uint Unicode = 0x1, RequestTarget = 0x4, Sign = 0x10, Seal = 0x20, NtlmFlag = 0x200, AlwaysSign = 0x8000,
            TargetTypeDomain = 0x10000, ExtSec = 0x80000, TargetInfo = 0x800000, Version = 0x2000000, F128 = 0x20000000,
            KeyExch = 0x40000000, F56 = 0x80000000;
        uint flags = Unicode | RequestTarget | NtlmFlag | AlwaysSign | TargetTypeDomain | TargetInfo | Version;
        flags |= clientFlags & (Sign | Seal | ExtSec | F128 | KeyExch | F56);
        if ((clientFlags & ExtSec) == 0) flags |= ExtSec;

        var target = Encoding.Unicode.GetBytes("WORKGROUP");
        var info = new MemoryStream();
        void Av(ushort id, byte[] v) { info.Write(BitConverter.GetBytes(id)); info.Write(BitConverter.GetBytes((ushort)v.Length)); info.Write(v); }
        var host = Encoding.Unicode.GetBytes(Environment.MachineName.ToUpperInvariant());
        Av(2, target);                                           // MsvAvNbDomainName
        Av(1, host);                                             // MsvAvNbComputerName
        Av(4, Encoding.Unicode.GetBytes("workgroup"));           // MsvAvDnsDomainName
        Av(3, Encoding.Unicode.GetBytes(Environment.MachineName.ToLowerInvariant())); // MsvAvDnsComputerName
        Av(7, BitConverter.GetBytes(DateTime.UtcNow.ToFileTimeUtc())); // MsvAvTimestamp
        Av(0, Array.Empty<byte>());                              // MsvAvEOL
        var ti = info.ToArray();

        var ms = new MemoryStream();
        var w = new BinaryWriter(ms);
        const int header = 56;
        w.Write(Signature);
        w.Write(2u);
        w.Write((ushort)target.Length); w.Write((ushort)target.Length); w.Write((uint)header);
        w.Write(flags);
        var nonce = new byte[8];
        Random.Shared.NextBytes(nonce);
        w.Write(nonce);
        w.Write(0UL);
        w.Write((ushort)ti.Length); w.Write((ushort)ti.Length); w.Write((uint)(header + target.Length));
        w.Write(new byte[] { 10, 0, 0x61, 0x4A, 0, 0, 0, 15 }); // version 10.0.19041, NTLM revision 15
        w.Write(target);
        w.Write(ti);
        return ms.ToArray();
    }

    // ----- DER for the SPNEGO NegTokenResp -----
    static byte[] WrapResponse(byte[] ntlm)
    {
        var negState = Der(0xA0, Der(0x0A, new byte[] { 1 }));      // accept-incomplete
        var mech = Der(0xA1, NtlmOid);
        var resp = Der(0xA2, Der(0x04, ntlm));
        var seq = Der(0x30, Concat(negState, mech, resp));
        return Der(0xA1, seq);
    }

    static byte[] Concat(params byte[][] parts) => parts.SelectMany(p => p).ToArray();

    static byte[] Der(byte tag, byte[] content)
    {
        var len = content.Length;
        byte[] l;
        if (len < 0x80) l = new[] { (byte)len };
        else if (len < 0x100) l = new byte[] { 0x81, (byte)len };
        else if (len < 0x10000) l = new byte[] { 0x82, (byte)(len >> 8), (byte)len };
        else l = new byte[] { 0x83, (byte)(len >> 16), (byte)(len >> 8), (byte)len };
        return Concat(new[] { tag }, l, content);
    }

    /// <summary>The final SPNEGO answer after AUTHENTICATE: accept-completed.</summary>
    public static byte[] Completed() => Der(0xA1, Der(0x30, Der(0xA0, Der(0x0A, new byte[] { 0 }))));
}
