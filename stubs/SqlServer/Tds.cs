// Stand-in for SQL Server (part of a small TDS server over SQLite, see README.md).
// This file speaks TDS 7.x to one client: PRELOGIN (no encryption), LOGIN7, SQL batches, RPC
// (sp_executesql with its parameters), transaction manager requests and attention; it writes
// result sets, row counts, environment changes and errors as SQL Server's tokens.
using System.Net.Sockets;
using System.Text;

namespace SqlServerStandIn;

sealed class TdsConnection
{
    readonly TcpClient client; readonly NetworkStream ns; readonly Program.Settings cfg; readonly int id;
    int packetSize = 4096; Session session;

    public TdsConnection(TcpClient c, Program.Settings s, int id) { client = c; ns = c.GetStream(); cfg = s; this.id = id; }

    void Log(string m) => Program.Log($"[{id}] {m}");

    public void Run()
    {
        try
        {
            while (true)
            {
                var (type, status, data) = ReadMessage();
                if (data == null) break;
                var w = new TokW();
                if (session != null && (status & 0x18) != 0)   // RESETCONNECTION / RESETCONNECTIONSKIPTRAN
                {
                    session.Reset((status & 0x10) != 0);
                    w.U8(0xE3); w.U16(3); w.U8(18); w.U8(0); w.U8(0);
                }
                switch (type)
                {
                    case 0x12: PreLogin(data); continue;
                    case 0x10: if (!Login(data)) return; continue;
                    case 0x01: Batch(data, w); break;
                    case 0x03: Rpc(data, w); break;
                    case 0x0E: Tm(data, w); break;
                    case 0x06: w.Done(0xFD, 0x20, 0, 0); break;
                    default: Log($"unknown packet type 0x{type:X2}"); return;
                }
                Send(0x04, w.ToArray());
            }
        }
        catch (IOException) { }
        catch (Exception e) { Log("connection error: " + e); }
        finally { session?.Dispose(); client.Dispose(); Log("closed"); }
    }

    // ------------------------------------------------------------ packets
    (byte, byte, byte[]) ReadMessage()
    {
        var ms = new MemoryStream(); byte type = 0, status0 = 0; bool first = true; var h = new byte[8];
        while (true)
        {
            if (!ReadFull(h, 8)) return (0, 0, null);
            int len = (h[2] << 8) | h[3];
            var body = new byte[len - 8];
            if (!ReadFull(body, body.Length)) return (0, 0, null);
            if (first) { type = h[0]; status0 = h[1]; first = false; }
            ms.Write(body);
            if ((h[1] & 0x01) != 0) return (type, status0, ms.ToArray());
        }
    }

    bool ReadFull(byte[] b, int n)
    {
        int off = 0;
        while (off < n) { int r = ns.Read(b, off, n - off); if (r <= 0) return false; off += r; }
        return true;
    }

    void Send(byte type, byte[] data)
    {
        int max = packetSize - 8, off = 0; byte pid = 1;
        do
        {
            int n = Math.Min(max, data.Length - off); bool last = off + n >= data.Length;
            var p = new byte[n + 8];
            p[0] = type; p[1] = (byte)(last ? 1 : 0); p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8); p[6] = pid++;
            Buffer.BlockCopy(data, off, p, 8, n);
            ns.Write(p); off += n;
        } while (off < data.Length);
    }

    // ------------------------------------------------------------ login
    void PreLogin(byte[] data)
    {
        // options: VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
        var opts = new (byte tok, byte[] val)[] {
            (0, new byte[] { 11, 0, 0x08, 0x34, 0, 0 }), (1, new byte[] { 2 }), (2, new byte[] { 0 }), (3, new byte[0]), (4, new byte[] { 0 }) };
        // The ENCRYPTION option goes out as 2, meaning encryption is not supported, so no TLS
        // handshake follows. SQL Server can negotiate TLS at this step, so a client that insists
        // on encryption fails here.
        var w = new TokW(); int off = opts.Length * 5 + 1;
        foreach (var (tok, val) in opts) { w.U8(tok); w.U16BE(off); w.U16BE(val.Length); off += val.Length; }
        w.U8(0xFF);
        foreach (var (_, val) in opts) w.Bytes(val);
        Send(0x04, w.ToArray());
    }

    static string Ucs(byte[] d, int ib, int cch) => cch == 0 ? "" : Encoding.Unicode.GetString(d, ib, cch * 2);

    bool Login(byte[] d)
    {
        uint tdsVersion = BitConverter.ToUInt32(d, 4);
        int reqPacket = BitConverter.ToInt32(d, 8);
        string Field(int at) => Ucs(d, BitConverter.ToUInt16(d, at), BitConverter.ToUInt16(d, at + 2));
        string host = Field(36), user = Field(40), app = Field(48), db = Field(68);
        bool featureExt = (d[27] & 0x10) != 0;
        if (string.IsNullOrEmpty(db)) db = cfg.DefaultDatabase;
        // No password or other credential is checked. Any login that names a database that can be
        // opened succeeds, whereas SQL Server rejects bad credentials.
        Log($"login user={user} host={host} app={app} database={db} tds=0x{tdsVersion:X8}");
        var w = new TokW();
        try { session = Program.OpenSession(db); session.Log = Log; session.LogSql = cfg.LogSql; }
        catch (Exception e)
        {
            Log("cannot open database: " + e.Message);
            w.Error(4060, $"Cannot open database \"{db}\" requested by the login. The login failed.", 11);
            w.Done(0xFD, 0x02, 0, 0); Send(0x04, w.ToArray()); return false;
        }
        if (reqPacket >= 512 && reqPacket <= 32767) packetSize = reqPacket;
        w.EnvStr(1, db, "master");
        w.U8(0xE3); w.U16(1 + 1 + 5 + 1); w.U8(7); w.U8(5); w.Bytes(TokW.Collation); w.U8(0);
        // The language is always reported as us_english, whatever language the LOGIN7 record asked
        // for.
        w.EnvStr(2, "us_english", "");
        w.EnvStr(4, packetSize.ToString(), "4096");
        w.Info(5701, $"Changed database context to '{db}'.");
        // LOGINACK
        uint ver = tdsVersion >= 0x74000004 ? 0x74000004u : tdsVersion;
        var name = "Microsoft SQL Server";
        w.U8(0xAD); w.U16(1 + 4 + 1 + name.Length * 2 + 4);
        w.U8(1); w.U8((byte)(ver >> 24)); w.U8((byte)(ver >> 16)); w.U8((byte)(ver >> 8)); w.U8((byte)ver);
        w.BVar(name); w.U8(11); w.U8(0); w.U8(0x08); w.U8(0x34);
        if (featureExt) w.U8(0xAE).U8(0xFF);   // FEATUREEXTACK: no features
        w.Done(0xFD, 0, 0, 0);
        Send(0x04, w.ToArray());
        return true;
    }

    // ------------------------------------------------------------ requests
    static int SkipHeaders(byte[] d)
    {
        if (d.Length >= 4) { int total = BitConverter.ToInt32(d, 0); if (total >= 4 && total <= d.Length && total < 1024) return total; }
        return 0;
    }

    void Batch(byte[] d, TokW w)
    {
        int off = SkipHeaders(d);
        var sql = Encoding.Unicode.GetString(d, off, d.Length - off);
        Write(session.Execute(sql, null), w, false);
    }

    void Tm(byte[] d, TokW w)
    {
        int off = SkipHeaders(d);
        int req = BitConverter.ToUInt16(d, off); off += 2;
        List<Item> items;
        try
        {
            switch (req)
            {
                case 5: items = session.Begin(); break;
                case 7: case 8:
                    {
                        int nameLen = d[off]; off += 1 + nameLen * 2;
                        bool again = off < d.Length && (d[off] & 1) != 0;
                        items = session.TranCount > 0 ? session.End(req == 7, true) : new List<Item>();
                        if (again) items.AddRange(session.Begin());
                        break;
                    }
                case 9: { int nameLen = d[off]; var n = Encoding.Unicode.GetString(d, off + 1, nameLen * 2); items = session.Execute($"SAVE TRAN [{n}]", null); break; }
                // Only begin, commit, rollback and save requests are served. Other requests that
                // SQL Server accepts, such as promote or distributed transaction requests, end in
                // this error.
                default: throw new SqlError(8509, $"Transaction manager request {req} is not supported by the stand-in.");
            }
            items.Add(new DoneItem(null, 0));
        }
        catch (SqlError e) { items = new List<Item> { new ErrItem(e.Number, e.Message), new DoneItem(null, 0, true) }; }
        Write(items, w, false);
    }

    void Rpc(byte[] d, TokW w)
    {
        var r = new Reader(d, SkipHeaders(d));
        int nameLen = r.U16(); string proc; int procId = 0;
        if (nameLen == 0xFFFF) { procId = r.U16(); proc = procId == 10 ? "sp_executesql" : "proc#" + procId; }
        else proc = r.Str(nameLen);
        r.U16();  // option flags
        var ps = new List<Param>();
        while (r.Pos < d.Length && d[r.Pos] is not (0x80 or 0xFE or 0xFF))
        {
            string pname = r.Str(r.U8()); r.U8();
            var (val, isText) = r.Value();
            ps.Add(new Param { Name = pname, Value = val, IsText = isText });
        }
        List<Item> items;
        // Only sp_executesql is run, whether called by name or by procedure id 10. sp_prepare,
        // sp_execute, sp_prepexec and any user stored procedure, all of which SQL Server runs, get
        // the not-found error below. The second parameter, the parameter definition, is skipped
        // rather than checked.
        if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) && ps.Count > 0)
            items = session.Execute(ps[0].Value as string ?? "", ps.Skip(2).ToList());
        else
        {
            Log("unsupported RPC " + proc);
            items = new List<Item> { new ErrItem(2812, $"Could not find stored procedure '{proc}'."), new DoneItem(null, 0, true) };
        }
        Write(items, w, true);
    }

    void Write(List<Item> items, TokW w, bool rpc)
    {
        int lastDone = items.FindLastIndex(i => i is DoneItem);
        bool error = false;
        for (int k = 0; k < items.Count; k++)
        {
            switch (items[k])
            {
                case RowsItem r: w.Rows(r); break;
                case ErrItem e: w.Error(e.Number, e.Msg, e.Class); error = true; break;
                case TranItem t:
                    w.U8(0xE3); w.U16(1 + 1 + t.NewDesc.Length + 1 + t.OldDesc.Length); w.U8(t.EnvType);
                    w.U8((byte)t.NewDesc.Length); w.Bytes(t.NewDesc); w.U8((byte)t.OldDesc.Length); w.Bytes(t.OldDesc); break;
                case DoneItem dn:
                    ushort st = (ushort)((dn.Count.HasValue ? 0x10 : 0) | (dn.Error ? 0x02 : 0));
                    if (rpc) w.Done(0xFF, (ushort)(st | 0x01), dn.CurCmd, dn.Count ?? 0);
                    else w.Done(0xFD, (ushort)(st | (k < lastDone ? 0x01 : 0)), dn.CurCmd, dn.Count ?? 0);
                    break;
            }
        }
        // No RETURNVALUE tokens are ever written, so output parameters never come back to the
        // client as they do from SQL Server.
        if (rpc) { w.U8(0x79); w.I32(error ? 1 : 0); w.Done(0xFE, (ushort)(error ? 0x02 : 0), 0xE0, 0); }
    }
}

/// Reads RPC parameter values (TYPE_INFO followed by the value) into .NET values.
sealed class Reader
{
    readonly byte[] d; public int Pos;
    public Reader(byte[] data, int pos) { d = data; Pos = pos; }
    public byte U8() => d[Pos++];
    public int U16() { int v = BitConverter.ToUInt16(d, Pos); Pos += 2; return v; }
    public int I32() { int v = BitConverter.ToInt32(d, Pos); Pos += 4; return v; }
    public long I64() { long v = BitConverter.ToInt64(d, Pos); Pos += 8; return v; }
    public string Str(int chars) { var s = Encoding.Unicode.GetString(d, Pos, chars * 2); Pos += chars * 2; return s; }
    byte[] Take(int n) { var b = new byte[n]; Buffer.BlockCopy(d, Pos, b, 0, n); Pos += n; return b; }

    static Encoding CodePage(byte[] coll)
    {
        int lcid = coll[0] | (coll[1] << 8) | ((coll[2] & 0x0F) << 16);
        try { return Encoding.GetEncoding((lcid & 0xFFFF) == 0x041E ? 874 : 1252); } catch { return Encoding.Latin1; }
    }

    byte[] Plp()
    {
        ulong total = BitConverter.ToUInt64(d, Pos); Pos += 8;
        if (total == ulong.MaxValue) return null;
        var ms = new MemoryStream();
        while (true) { int n = I32(); if (n == 0) break; ms.Write(d, Pos, n); Pos += n; }
        return ms.ToArray();
    }

    public (object, bool) Value()
    {
        byte t = U8();
        switch (t)
        {
            case 0x1F: return (null, false);
            case 0x30: return ((long)U8(), false);
            case 0x32: return (U8() != 0, false);
            case 0x34: { long v = BitConverter.ToInt16(d, Pos); Pos += 2; return (v, false); }
            case 0x38: return ((long)I32(), false);
            case 0x7F: return (I64(), false);
            case 0x3B: { var v = (double)BitConverter.ToSingle(d, Pos); Pos += 4; return (v, false); }
            case 0x3E: { var v = BitConverter.ToDouble(d, Pos); Pos += 8; return (v, false); }
            case 0x3D: return (DateTimeV(8), false);
            case 0x3A: return (DateTimeV(4), false);
            case 0x3C: return (MoneyV(8), false);
            case 0x7A: return (MoneyV(4), false);
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
                {
                    U8(); int n = U8(); if (n == 0) return (null, false);
                    switch (t)
                    {
                        case 0x26: { long v = n switch { 1 => d[Pos], 2 => BitConverter.ToInt16(d, Pos), 4 => BitConverter.ToInt32(d, Pos), _ => BitConverter.ToInt64(d, Pos) }; Pos += n; return (v, false); }
                        case 0x68: return (U8() != 0, false);
                        case 0x6D: { double v = n == 4 ? BitConverter.ToSingle(d, Pos) : BitConverter.ToDouble(d, Pos); Pos += n; return (v, false); }
                        case 0x6E: return (MoneyV(n), false);
                        case 0x6F: return (DateTimeV(n), false);
                        default: return (new Guid(Take(16)), false);
                    }
                }
            case 0x6A: case 0x6C:
                {
                    U8(); U8(); int scale = U8(); int n = U8(); if (n == 0) return (null, false);
                    bool pos = U8() == 1; var mag = Take(n - 1); Array.Resize(ref mag, 16);
                    var dec = new decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), !pos, (byte)scale);
                    return (dec, false);
                }
            case 0x28: { int n = U8(); if (n == 0) return (null, false); return (DateOnly(), false); }
            case 0x29: case 0x2A: case 0x2B:
                {
                    int scale = U8(); int n = U8(); if (n == 0) return (null, false);
                    int tlen = scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                    long units = 0; for (int i = 0; i < tlen; i++) units |= (long)d[Pos + i] << (8 * i);
                    Pos += tlen;
                    long ticks = units * (long)Math.Pow(10, 7 - scale);
                    if (t == 0x29) return (new DateTime(1900, 1, 1).AddTicks(ticks), false);
                    var date = DateOnly().AddTicks(ticks);
                    if (t == 0x2B) { int offMin = BitConverter.ToInt16(d, Pos); Pos += 2; date = date.AddMinutes(offMin); }
                    return (date, false);
                }
            case 0xA5: case 0xAD: case 0xA7: case 0xAF: case 0xE7: case 0xEF:
                {
                    int max = U16(); byte[] coll = null;
                    if (t is 0xA7 or 0xAF or 0xE7 or 0xEF) coll = Take(5);
                    byte[] bytes;
                    if (max == 0xFFFF) bytes = Plp();
                    else { int n = U16(); bytes = n == 0xFFFF ? null : Take(n); }
                    if (bytes == null) return (null, t is 0xE7 or 0xEF or 0xA7 or 0xAF);
                    if (t is 0xE7 or 0xEF) return (Encoding.Unicode.GetString(bytes), true);
                    if (t is 0xA7 or 0xAF) return (CodePage(coll).GetString(bytes), true);
                    return (bytes, false);
                }
            case 0x23: case 0x63: case 0x22:
                {
                    I32(); byte[] coll = t != 0x22 ? Take(5) : null;
                    int n = I32(); if (n == -1) return (null, t != 0x22);
                    var bytes = Take(n);
                    return t == 0x63 ? (Encoding.Unicode.GetString(bytes), true) : t == 0x23 ? (CodePage(coll).GetString(bytes), true) : (bytes, false);
                }
            default: throw new NotSupportedException($"parameter type 0x{t:X2}");
        }
    }

    DateTime DateOnly() { int days = d[Pos] | (d[Pos + 1] << 8) | (d[Pos + 2] << 16); Pos += 3; return new DateTime(1, 1, 1).AddDays(days); }

    DateTime DateTimeV(int n)
    {
        if (n == 4) { int days = BitConverter.ToUInt16(d, Pos), mins = BitConverter.ToUInt16(d, Pos + 2); Pos += 4; return new DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins); }
        int dd = BitConverter.ToInt32(d, Pos); uint ticks = BitConverter.ToUInt32(d, Pos + 4); Pos += 8;
        return new DateTime(1900, 1, 1).AddDays(dd).AddTicks((long)Math.Round(ticks * (10_000_000.0 / 300)));
    }

    decimal MoneyV(int n)
    {
        long v = n == 4 ? BitConverter.ToInt32(d, Pos) : ((long)BitConverter.ToInt32(d, Pos) << 32) | BitConverter.ToUInt32(d, Pos + 4);
        Pos += n; return v / 10000m;
    }
}

/// Writes TDS tokens.
sealed class TokW
{
    public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };  // SQL_Latin1_General_CP1_CI_AS
    readonly MemoryStream ms = new();
    public byte[] ToArray() => ms.ToArray();
    public TokW U8(byte b) { ms.WriteByte(b); return this; }
    public void U16(int v) { ms.WriteByte((byte)v); ms.WriteByte((byte)(v >> 8)); }
    public void U16BE(int v) { ms.WriteByte((byte)(v >> 8)); ms.WriteByte((byte)v); }
    public void I32(int v) => ms.Write(BitConverter.GetBytes(v));
    public void I64(long v) => ms.Write(BitConverter.GetBytes(v));
    public void Bytes(byte[] b) => ms.Write(b);
    public void BVar(string s) { U8((byte)s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }
    public void UsVar(string s) { U16(s.Length); Bytes(Encoding.Unicode.GetBytes(s)); }

    public void EnvStr(byte type, string nv, string ov) { U8(0xE3); U16(1 + 1 + nv.Length * 2 + 1 + ov.Length * 2); U8(type); BVar(nv); BVar(ov); }
    public void Done(byte tok, ushort status, ushort cmd, long count) { U8(tok); U16(status); U16(cmd); I64(count); }

    void Msg(byte tok, int number, byte cls, string msg)
    {
        string server = "STANDIN";
        U8(tok); U16(4 + 1 + 1 + 2 + msg.Length * 2 + 1 + server.Length * 2 + 1 + 4);
        I32(number); U8(1); U8(cls); UsVar(msg); BVar(server); BVar(""); I32(1);
    }
    public void Error(int number, string msg, byte cls = 16) => Msg(0xAA, number, cls, msg);
    public void Info(int number, string msg) => Msg(0xAB, number, 0, msg);

    public void Rows(RowsItem r)
    {
        U8(0x81); U16(r.Cols.Count);
        foreach (var c in r.Cols)
        {
            I32(0); U16(0x0009 | (c.Identity ? 0x10 : 0));
            switch (c.T)
            {
                case SqlT.Bit: U8(0x68); U8(1); break;
                case SqlT.TinyInt: U8(0x26); U8(1); break;
                case SqlT.SmallInt: U8(0x26); U8(2); break;
                case SqlT.Int: U8(0x26); U8(4); break;
                case SqlT.BigInt: U8(0x26); U8(8); break;
                // Decimal columns are always described with precision 38 and 17-byte values,
                // whatever precision the column was declared with, unlike SQL Server.
                case SqlT.Decimal: U8(0x6A); U8(17); U8(38); U8(c.Scale); break;
                case SqlT.Float: U8(0x6D); U8(8); break;
                case SqlT.Real: U8(0x6D); U8(4); break;
                case SqlT.DateTime: U8(0x6F); U8(8); break;
                case SqlT.Guid: U8(0x24); U8(16); break;
                case SqlT.NVarChar: U8(0xE7); U16(c.Len < 0 ? 0xFFFF : c.Len * 2); Bytes(Collation); break;
                case SqlT.VarBinary: U8(0xA5); U16(c.Len < 0 ? 0xFFFF : c.Len); break;
            }
            BVar(c.Name);
        }
        foreach (var row in r.Rows)
        {
            U8(0xD1);
            for (int i = 0; i < row.Length; i++) Value(r.Cols[i], row[i]);
        }
    }

    void Value(Col c, object v)
    {
        if (v == null)
        {
            if (c.T == SqlT.NVarChar || c.T == SqlT.VarBinary) { if (c.Len < 0) I64(-1); else U16(0xFFFF); }
            else U8(0);
            return;
        }
        switch (c.T)
        {
            case SqlT.Bit: U8(1); U8((byte)((bool)v ? 1 : 0)); break;
            case SqlT.TinyInt: U8(1); U8((byte)(long)v); break;
            case SqlT.SmallInt: U8(2); U16((short)(long)v); break;
            case SqlT.Int: U8(4); I32((int)(long)v); break;
            case SqlT.BigInt: U8(8); I64((long)v); break;
            case SqlT.Float: U8(8); ms.Write(BitConverter.GetBytes((double)v)); break;
            case SqlT.Real: U8(4); ms.Write(BitConverter.GetBytes((float)(double)v)); break;
            case SqlT.Decimal:
                {
                    var m = (decimal)v;
                    var scaled = decimal.Round(m * Pow10(c.Scale));   // integer value at the column's scale
                    var bits = decimal.GetBits(decimal.Truncate(Math.Abs(scaled)));
                    U8(17); U8((byte)(m < 0 ? 0 : 1)); I32(bits[0]); I32(bits[1]); I32(bits[2]); I32(0);
                    break;
                }
            case SqlT.DateTime:
                {
                    var d = (DateTime)v; var b = new DateTime(1900, 1, 1);
                    int days = (int)(d.Date - b).TotalDays; uint ticks = (uint)Math.Round((d - d.Date).Ticks * 300.0 / 10_000_000);
                    if (ticks >= 25920000) { days++; ticks = 0; }
                    U8(8); I32(days); I32((int)ticks); break;
                }
            case SqlT.Guid: U8(16); Bytes(((Guid)v).ToByteArray()); break;
            case SqlT.NVarChar: case SqlT.VarBinary:
                {
                    var bytes = v as byte[] ?? Encoding.Unicode.GetBytes((string)v);
                    if (c.Len < 0) { I64(bytes.Length); if (bytes.Length > 0) { I32(bytes.Length); Bytes(bytes); } I32(0); }
                    else { U16(bytes.Length); Bytes(bytes); }
                    break;
                }
        }
    }

    static decimal Pow10(int n) { decimal r = 1; for (int i = 0; i < n; i++) r *= 10; return r; }
}
