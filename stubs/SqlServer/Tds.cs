// TDS side of the SQL Server stand-in: packets, pre-login, login, batches, RPC and the tokens of replies.
using System.Net.Sockets;
using System.Numerics;
using System.Text;

namespace SqlServerStandIn;

/// <summary>
/// Reads TDS messages from one client connection, joining multi-packet messages, and answers each
/// with a reply built as a token stream in memory and then split into packets of the negotiated
/// size. Pre-login, login, SQL batches, RPC calls and transaction-manager requests are served;
/// batches and sp_executesql go to Engine.Execute, whose results become column metadata, rows and
/// DONE tokens. Unlike SQL Server, it offers no encryption, reports fixed version numbers and
/// collation, and maps every value onto the few types in ColType.
/// </summary>
enum ColType { Int, BigInt, SmallInt, TinyInt, Bit, Float, Decimal, Money, DateTime, NVarChar, NText, VarBinary }

class Col
{
    public string Name; public ColType Type; public int Size = 4000; public byte Prec = 18, Scale = 0;
    public bool Nullable = true, Identity, Key, Hidden; public string Table, BaseName;
}

class Result
{
    public List<Col> Cols; public List<object[]> Rows = new();
    public long Count = -1; public byte CurCmd = 0xC1; public string OldDb; public bool KeyInfo;
    public SqlError Error;
}

class SqlError : Exception
{
    public int Number; public byte Class;
    public SqlError(int number, string msg, byte cls = 16) : base(msg) { Number = number; Class = cls; }
}

class Param { public string Name; public object Value; public ColType Type; }

class Session
{
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
    readonly NetworkStream net;
    int packetSize = 4096;
    public string Database, LoginDatabase;
    public bool FmtOnly, BrowseMode, IdentityInsert;
    public long? Identity;

    public Session(TcpClient c) { c.NoDelay = true; net = c.GetStream(); }

    public void Run()
    {
        while (true)
        {
            var (type, status, data) = ReadMessage();
            if (data == null) return;
            // A reset flag here restores only the login database and the FMTONLY and browse flags,
            // while SQL Server's connection reset also restores other session state such as SET
            // options.
            if ((status & 0x08) != 0 || (status & 0x10) != 0) { Database = LoginDatabase; FmtOnly = BrowseMode = false; }
            switch (type)
            {
                case 18: PreLogin(); break;
                case 16: Login(data); break;
                case 1: Batch(Encoding.Unicode.GetString(data, SkipHeaders(data), data.Length - SkipHeaders(data))); break;
                case 3: Rpc(data); break;
                case 14: Transaction(data); break;
                case 6: { var w = new MemoryStream(); Done(w, 0xFD, 0x20, 0, 0); Send(w); break; }
                default: { var w = new MemoryStream(); Done(w, 0xFD, 0, 0, 0); Send(w); break; }
            }
        }
    }

    (int, int, byte[]) ReadMessage()
    {
        var body = new MemoryStream(); int type = 0, first = -1;
        var h = new byte[8];
        while (true)
        {
            if (!ReadFull(h, 8)) return (0, 0, null);
            type = h[0]; if (first < 0) first = h[1];
            int len = (h[2] << 8) | h[3];
            var p = new byte[len - 8];
            if (!ReadFull(p, p.Length)) return (0, 0, null);
            body.Write(p);
            if ((h[1] & 1) != 0) break;
        }
        return (type, first, body.ToArray());
    }

    bool ReadFull(byte[] b, int n)
    {
        int o = 0;
        while (o < n) { int r = net.Read(b, o, n - o); if (r <= 0) return false; o += r; }
        return true;
    }

    void Send(MemoryStream payload, byte type = 4)
    {
        var d = payload.ToArray(); int max = packetSize - 8, o = 0; byte id = 1;
        var all = new MemoryStream();
        do
        {
            int n = Math.Min(max, d.Length - o);
            all.Write(new byte[] { type, (byte)(o + n >= d.Length ? 1 : 0), (byte)((n + 8) >> 8), (byte)(n + 8), 0, 0, id++, 0 }); all.Write(d, o, n); o += n;
        } while (o < d.Length);
        net.Write(all.ToArray()); net.Flush();
    }

    static int SkipHeaders(byte[] d) => d.Length >= 4 && BitConverter.ToInt32(d, 0) is int n && n >= 4 && n <= d.Length && n < 256 ? n : 0;

    void PreLogin()
    {
        // VERSION, ENCRYPTION = ENCRYPT_NOT_SUP, INSTOPT = 0 (instance ok), THREADID, MARS = off
        var opts = new (byte tok, byte[] val)[] { (0, new byte[] { 11, 0, 0, 0, 0, 0 }), (1, new byte[] { 2 }), (2, new byte[] { 0 }), (3, new byte[4]), (4, new byte[] { 0 }) };
        var w = new MemoryStream(); int off = opts.Length * 5 + 1;
        foreach (var (tok, val) in opts) { w.WriteByte(tok); w.WriteByte((byte)(off >> 8)); w.WriteByte((byte)off); w.WriteByte(0); w.WriteByte((byte)val.Length); off += val.Length; }
        w.WriteByte(0xFF);
        foreach (var (_, val) in opts) w.Write(val);
        Send(w);
    }

    void Login(byte[] d)
    {
        string Str(int at) { int o = BitConverter.ToUInt16(d, at), n = BitConverter.ToUInt16(d, at + 2); return Encoding.Unicode.GetString(d, o, n * 2); }
        packetSize = Math.Clamp(BitConverter.ToInt32(d, 8), 512, 32767);
        string user = Str(40), db = Str(68);
        var w = new MemoryStream();
        if (db == "") db = "master";
        string real = Engine.FindDatabase(db);
        if (real == null)
        {
            Error(w, new SqlError(4060, $"Cannot open database \"{db}\" requested by the login. The login failed.", 11));
            Error(w, new SqlError(18456, $"Login failed for user '{(user == "" ? "(integrated)" : user)}'.", 14));
            Done(w, 0xFD, 2, 0, 0); Send(w); return;
        }
        Database = LoginDatabase = real;
        EnvChange(w, 1, real, "master");
        var c = new MemoryStream(); c.WriteByte(7); c.WriteByte(5); c.Write(Collation); c.WriteByte(0);
        Token(w, 0xE3, c.ToArray());
        EnvChange(w, 2, "us_english", "");
        EnvChange(w, 4, packetSize.ToString(), "4096");
        var a = new MemoryStream(); a.WriteByte(1); a.Write(new byte[] { 0x74, 0, 0, 4 }); BVar(a, "Microsoft SQL Server"); a.Write(new byte[] { 11, 0, 0, 0 });
        Token(w, 0xAD, a.ToArray());
        Done(w, 0xFD, 0, 0, 0);
        Send(w);
    }

    void Batch(string sql)
    {
        var w = new MemoryStream();
        var results = Engine.Execute(this, sql, new List<Param>());
        WriteResults(w, results, false);
        // SET FMTONLY / NO_BROWSETABLE sent alone (before an RPC with KeyInfo) hold for the next request only
        if (!System.Text.RegularExpressions.Regex.IsMatch(sql, @"^\s*(SET\s+\w+\s+(ON|OFF)\s*;?\s*)+$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)) FmtOnly = BrowseMode = false;
        Send(w);
    }

    void Rpc(byte[] d)
    {
        var r = new BinaryReader(new MemoryStream(d)); r.BaseStream.Position = SkipHeaders(d);
        int nl = r.ReadUInt16(); string proc = nl == 0xFFFF ? "#" + r.ReadUInt16() : Encoding.Unicode.GetString(r.ReadBytes(nl * 2));
        r.ReadUInt16();
        var ps = new List<Param>();
        while (r.BaseStream.Position < d.Length)
        {
            byte b = r.ReadByte(); if (b == 0x80 || b == 0xFF) break;
            string name = Encoding.Unicode.GetString(r.ReadBytes(b * 2)); r.ReadByte();
            var p = ReadParam(r); p.Name = name; ps.Add(p);
        }
        var w = new MemoryStream();
        string lp = proc.ToLowerInvariant();
        // Only sp_executesql (by name or as procedure id 10) and sp_reset_connection are run; any
        // other procedure sent as RPC, including SQL Server's own system procedures such as
        // sp_prepare, gets error 2812. The second sp_executesql parameter, the declaration list,
        // is skipped rather than checked against the parameters that follow it.
        if (lp == "#10" || lp.EndsWith("sp_executesql"))
        {
            string sql = ps.Count > 0 ? ps[0].Value as string : "";
            var results = Engine.Execute(this, sql ?? "", ps.Skip(2).ToList());
            WriteResults(w, results, true);
        }
        else if (lp.EndsWith("sp_reset_connection")) { Database = LoginDatabase; Token(w, 0x79, BitConverter.GetBytes(0)); Done(w, 0xFE, 0, 0, 0); }
        else { Error(w, new SqlError(2812, $"Could not find stored procedure '{proc}'.")); Done(w, 0xFE, 2, 0, 0); }
        FmtOnly = BrowseMode = false;
        Send(w);
    }

    // Transaction manager request: begin (5), commit (7) or rollback (8) of a local transaction,
    // answered with the ENVCHANGE (8, 9 or 10) that tells the client its transaction's state.
    void Transaction(byte[] d)
    {
        int req = BitConverter.ToUInt16(d, SkipHeaders(d));
        var w = new MemoryStream();
        try
        {
            // Only begin, commit and rollback are served; save points and other
            // transaction-manager requests that SQL Server supports get error 8000. Every
            // transaction gets the same descriptor 1, where SQL Server hands out a distinct one.
            byte env = req switch { 5 => 8, 7 => 9, 8 => 10, _ => throw new SqlError(8000, $"Transaction request {req} is not supported by the stand-in.") };
            Engine.Transaction(Database, env == 8 ? "BEGIN" : env == 9 ? "COMMIT" : "ROLLBACK");
            var m = new MemoryStream(); m.WriteByte(env);
            if (env == 8) { m.WriteByte(8); m.Write(BitConverter.GetBytes(1L)); m.WriteByte(0); }
            else { m.WriteByte(0); m.WriteByte(8); m.Write(BitConverter.GetBytes(1L)); }
            Token(w, 0xE3, m.ToArray());
            Done(w, 0xFD, 0, 0, 0);
        }
        catch (SqlError e) { Error(w, e); Done(w, 0xFD, 2, 0, 0); }
        Send(w);
    }

    static Param ReadParam(BinaryReader r)
    {
        byte t = r.ReadByte(); var p = new Param();
        int fixedLen = t switch { 0x30 => 1, 0x32 => 1, 0x34 => 2, 0x38 => 4, 0x7F => 8, 0x3E => 8, 0x3B => 4, 0x3D => 8, 0x3A => 4, 0x3C => 8, 0x7A => 4, _ => 0 };
        if (fixedLen > 0) { p.Value = Decode(t, r.ReadBytes(fixedLen), 0, out p.Type); return p; }
        switch (t)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:
                { r.ReadByte(); int n = r.ReadByte(); p.Value = n == 0 ? null : Decode(t, r.ReadBytes(n), 0, out p.Type); if (n == 0) Decode(t, null, 0, out p.Type); return p; }
            case 0x6A: case 0x6C:
                {
                    r.ReadByte(); r.ReadByte(); byte scale = r.ReadByte(); int n = r.ReadByte(); p.Type = ColType.Decimal;
                    if (n == 0) return p;
                    var bytes = r.ReadBytes(n); var v = new BigInteger(bytes.Skip(1).Concat(new byte[] { 0 }).ToArray());
                    p.Value = (double)v / Math.Pow(10, scale) * (bytes[0] == 1 ? 1 : -1); return p;
                }
            case 0x28: { int n = r.ReadByte(); p.Type = ColType.DateTime; if (n == 3) { var b = r.ReadBytes(3); p.Value = new DateTime(1, 1, 1).AddDays(b[0] | b[1] << 8 | b[2] << 16); } return p; }
            case 0x29: case 0x2A: case 0x2B:
                {
                    byte scale = r.ReadByte(); int n = r.ReadByte(); p.Type = t == 0x29 ? ColType.NVarChar : ColType.DateTime;
                    if (n == 0) return p;
                    var b = r.ReadBytes(n); int tl = t == 0x2B ? n - 5 : t == 0x2A ? n - 3 : n;
                    long ticks = 0; for (int i = tl - 1; i >= 0; i--) ticks = ticks * 256 + b[i];
                    for (int i = scale; i < 7; i++) ticks *= 10;
                    if (t == 0x29) { p.Value = new TimeSpan(ticks).ToString(); return p; }
                    int days = b[tl] | b[tl + 1] << 8 | b[tl + 2] << 16;
                    p.Value = new DateTime(1, 1, 1).AddDays(days).AddTicks(ticks); return p;
                }
            case 0xE7: case 0xEF: case 0xA7: case 0xAF: case 0xA5: case 0xAD:
                {
                    int max = r.ReadUInt16(); bool text = t != 0xA5 && t != 0xAD; if (text) r.ReadBytes(5);
                    bool uni = t == 0xE7 || t == 0xEF;
                    p.Type = text ? ColType.NVarChar : ColType.VarBinary;
                    byte[] v;
                    if (max == 0xFFFF) v = ReadPlp(r);
                    else { int n = r.ReadUInt16(); v = n == 0xFFFF ? null : r.ReadBytes(n); }
                    if (v != null) p.Value = !text ? v : uni ? Encoding.Unicode.GetString(v) : Encoding.Latin1.GetString(v);
                    return p;
                }
            case 0x63: case 0x23: case 0x22:
                {
                    r.ReadInt32(); if (t != 0x22) r.ReadBytes(5);
                    p.Type = t == 0x22 ? ColType.VarBinary : ColType.NVarChar;
                    int n = r.ReadInt32(); if (n < 0) return p;
                    var v = r.ReadBytes(n);
                    p.Value = t == 0x22 ? v : t == 0x63 ? Encoding.Unicode.GetString(v) : Encoding.Latin1.GetString(v);
                    return p;
                }
            case 0xF1: { if (r.ReadByte() != 0) throw new SqlError(8000, "xml schema not supported"); var v = ReadPlp(r); p.Type = ColType.NVarChar; if (v != null) p.Value = Encoding.Unicode.GetString(v); return p; }
        }
        throw new SqlError(8000, $"Parameter type 0x{t:X2} is not supported by the stand-in.");
    }

    static byte[] ReadPlp(BinaryReader r)
    {
        ulong total = r.ReadUInt64(); if (total == ulong.MaxValue) return null;
        var m = new MemoryStream();
        while (true) { int n = r.ReadInt32(); if (n == 0) break; m.Write(r.ReadBytes(n)); }
        return m.ToArray();
    }

    static object Decode(byte t, byte[] b, int scale, out ColType type)
    {
        switch (t)
        {
            case 0x26: case 0x30: case 0x34: case 0x38: case 0x7F:
                type = ColType.BigInt; if (b == null) return null;
                return b.Length switch { 1 => (long)b[0], 2 => (long)BitConverter.ToInt16(b), 4 => (long)BitConverter.ToInt32(b), _ => BitConverter.ToInt64(b) };
            case 0x68: case 0x32: type = ColType.Bit; return b == null ? null : (long)(b[0] != 0 ? 1 : 0);
            case 0x6D: case 0x3E: case 0x3B: type = ColType.Float; if (b == null) return null; return b.Length == 4 ? (double)BitConverter.ToSingle(b) : BitConverter.ToDouble(b);
            case 0x6E: case 0x3C: case 0x7A:
                type = ColType.Money; if (b == null) return null;
                return b.Length == 4 ? BitConverter.ToInt32(b) / 10000.0 : (((long)BitConverter.ToInt32(b, 0) << 32) | BitConverter.ToUInt32(b, 4)) / 10000.0;
            case 0x6F: case 0x3D: case 0x3A:
                type = ColType.DateTime; if (b == null) return null;
                if (b.Length == 4) return new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b)).AddMinutes(BitConverter.ToUInt16(b, 2));
                return new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3));
            case 0x24: type = ColType.NVarChar; return b == null ? null : new Guid(b).ToString();
        }
        throw new SqlError(8000, $"Parameter type 0x{t:X2} is not supported by the stand-in.");
    }

    void WriteResults(MemoryStream w, List<Result> results, bool rpc)
    {
        byte done = rpc ? (byte)0xFF : (byte)0xFD;
        for (int i = 0; i < results.Count; i++)
        {
            var res = results[i]; bool last = i == results.Count - 1 && !rpc;
            if (res.Error != null) { Error(w, res.Error); Done(w, done, (ushort)(2 | (last ? 0 : 1)), 0, 0); continue; }
            if (res.Cols != null)
            {
                for (int k = 0; k < res.Cols.Count; k++) if (res.Rows.Any(r => r[k] == null || Values.ToType(r[k], res.Cols[k].Type) == null)) res.Cols[k].Nullable = true;
                ColMetadata(w, res.Cols);
                if (res.KeyInfo) KeyInfo(w, res.Cols);
                foreach (var row in res.Rows) Row(w, res.Cols, row);
            }
            if (res.OldDb != null) EnvChange(w, 1, Database, res.OldDb);
            ushort st = (ushort)(last ? 0 : 1); if (res.Count >= 0) st |= 0x10;
            Done(w, done, st, res.CurCmd, Math.Max(0, res.Count));
        }
        if (rpc)
        {
            Token(w, 0x79, BitConverter.GetBytes(0), false);
            Done(w, 0xFE, (ushort)(results.Any(r => r.Error != null) ? 2 : 0), 0xE0, 0);
        }
        else if (results.Count == 0) Done(w, 0xFD, 0, 0, 0);
    }

    void ColMetadata(MemoryStream w, List<Col> cols)
    {
        w.WriteByte(0x81); U16(w, cols.Count);
        foreach (var c in cols)
        {
            w.Write(new byte[4]);
            int flags = (c.Nullable ? 1 : 0) | (c.Identity ? 0x10 : 0) | (c.Table != null && !c.Identity ? 0x08 : 0);
            U16(w, flags);
            // NOT NULL columns of fixed-size types go as the fixed types (as SQL Server sends them)
            byte fixedType = c.Nullable ? (byte)0 : (byte)(c.Type switch
            {
                ColType.BigInt => 0x7F, ColType.Int => 0x38, ColType.SmallInt => 0x34, ColType.TinyInt => 0x30, ColType.Bit => 0x32,
                ColType.Float => 0x3E, ColType.Money => 0x3C, ColType.DateTime => 0x3D, _ => 0
            });
            if (fixedType != 0) { w.WriteByte(fixedType); BVar(w, c.Name); continue; }
            switch (c.Type)
            {
                case ColType.BigInt: w.WriteByte(0x26); w.WriteByte(8); break;
                case ColType.Int: w.WriteByte(0x26); w.WriteByte(4); break;
                case ColType.SmallInt: w.WriteByte(0x26); w.WriteByte(2); break;
                case ColType.TinyInt: w.WriteByte(0x26); w.WriteByte(1); break;
                case ColType.Bit: w.WriteByte(0x68); w.WriteByte(1); break;
                case ColType.Float: w.WriteByte(0x6D); w.WriteByte(8); break;
                case ColType.Money: w.WriteByte(0x6E); w.WriteByte(8); break;
                case ColType.DateTime: w.WriteByte(0x6F); w.WriteByte(8); break;
                case ColType.Decimal: w.WriteByte(0x6C); w.WriteByte(17); w.WriteByte(c.Prec); w.WriteByte(c.Scale); break;
                case ColType.NVarChar: w.WriteByte(0xE7); U16(w, Math.Clamp(c.Size, 1, 4000) * 2); w.Write(Collation); break;
                case ColType.NText: w.WriteByte(0xE7); U16(w, 0xFFFF); w.Write(Collation); break;
                case ColType.VarBinary: w.WriteByte(0xA5); U16(w, 0xFFFF); break;
            }
            BVar(w, c.Name);
        }
    }

    // Browse-mode answer for CommandBehavior.KeyInfo: the base tables (TABNAME) and for each
    // column its table, key flag and base name (COLINFO), which SqlCommandBuilder builds from.
    void KeyInfo(MemoryStream w, List<Col> cols)
    {
        var tables = cols.Where(c => c.Table != null).Select(c => c.Table).Distinct(StringComparer.OrdinalIgnoreCase).ToList();
        var t = new MemoryStream();
        foreach (var n in tables) { t.WriteByte(2); UsVar(t, "dbo"); UsVar(t, n); }
        Token(w, 0xA4, t.ToArray());
        var ci = new MemoryStream(); int i = 0;
        foreach (var c in cols)
        {
            ci.WriteByte((byte)++i);
            int tn = c.Table == null ? 0 : tables.FindIndex(x => x.Equals(c.Table, StringComparison.OrdinalIgnoreCase)) + 1;
            bool diff = c.BaseName != null && c.BaseName != c.Name;
            ci.WriteByte((byte)tn); ci.WriteByte((byte)((tn == 0 ? 4 : 0) | (c.Key ? 8 : 0) | (c.Hidden ? 0x10 : 0) | (diff ? 0x20 : 0)));
            if (diff) BVar(ci, c.BaseName);
        }
        Token(w, 0xA5, ci.ToArray());
    }

    static void Row(MemoryStream w, List<Col> cols, object[] row)
    {
        w.WriteByte(0xD1);
        for (int i = 0; i < cols.Count; i++)
        {
            var c = cols[i]; object v = Values.ToType(row[i], c.Type);
            var x = new MemoryStream();
            switch (c.Type)
            {
                case ColType.BigInt: case ColType.Int: case ColType.SmallInt: case ColType.TinyInt:
                    {
                        int n = c.Type switch { ColType.BigInt => 8, ColType.Int => 4, ColType.SmallInt => 2, _ => 1 };
                        if (v == null) { x.WriteByte(0); break; }
                        x.WriteByte((byte)n); x.Write(BitConverter.GetBytes((long)v), 0, n); break;
                    }
                case ColType.Bit: if (v == null) x.WriteByte(0); else { x.WriteByte(1); x.WriteByte((byte)((bool)v ? 1 : 0)); } break;
                case ColType.Float: if (v == null) x.WriteByte(0); else { x.WriteByte(8); x.Write(BitConverter.GetBytes((double)v)); } break;
                case ColType.Money:
                    if (v == null) { x.WriteByte(0); break; }
                    { long m = (long)Math.Round((decimal)v * 10000m); x.WriteByte(8); x.Write(BitConverter.GetBytes((int)(m >> 32))); x.Write(BitConverter.GetBytes((uint)m)); }
                    break;
                case ColType.DateTime:
                    if (v == null) { x.WriteByte(0); break; }
                    {
                        var d = (DateTime)v; int days = (d.Date - new DateTime(1900, 1, 1)).Days; uint ticks = (uint)Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3);
                        if (ticks >= 25920000) { days++; ticks = 0; }
                        x.WriteByte(8); x.Write(BitConverter.GetBytes(days)); x.Write(BitConverter.GetBytes(ticks));
                    }
                    break;
                case ColType.Decimal:
                    if (v == null) { x.WriteByte(0); break; }
                    {
                        var dv = (decimal)v; var bi = new BigInteger(Math.Round(Math.Abs(dv) * (decimal)Math.Pow(10, c.Scale)));
                        var bytes = new byte[16]; var raw = bi.ToByteArray(); Array.Copy(raw, bytes, Math.Min(16, raw.Length));
                        x.WriteByte(17); x.WriteByte((byte)(dv < 0 ? 0 : 1)); x.Write(bytes);
                    }
                    break;
                case ColType.NVarChar:
                    if (v == null) { U16(x, 0xFFFF); break; }
                    { var b = Encoding.Unicode.GetBytes((string)v); U16(x, b.Length); x.Write(b); }
                    break;
                case ColType.NText: case ColType.VarBinary:
                    if (v == null) { x.Write(BitConverter.GetBytes(ulong.MaxValue)); break; }
                    {
                        var b = v as byte[] ?? Encoding.Unicode.GetBytes((string)v);
                        x.Write(BitConverter.GetBytes((ulong)b.Length));
                        if (b.Length > 0) { x.Write(BitConverter.GetBytes(b.Length)); x.Write(b); }
                        x.Write(BitConverter.GetBytes(0));
                    }
                    break;
            }
            var xb = x.ToArray();
            if (!c.Nullable && c.Type is ColType.BigInt or ColType.Int or ColType.SmallInt or ColType.TinyInt or ColType.Bit or ColType.Float or ColType.Money or ColType.DateTime) w.Write(xb, 1, xb.Length - 1);
            else w.Write(xb);
        }
    }

    static void Error(MemoryStream w, SqlError e)
    {
        var m = new MemoryStream();
        m.Write(BitConverter.GetBytes(e.Number)); m.WriteByte(1); m.WriteByte(e.Class);
        UsVar(m, e.Message); BVar(m, Environment.MachineName); BVar(m, ""); m.Write(BitConverter.GetBytes(1));
        Token(w, 0xAA, m.ToArray());
    }

    static void EnvChange(MemoryStream w, byte type, string nv, string ov)
    {
        var m = new MemoryStream(); m.WriteByte(type); BVar(m, nv); BVar(m, ov); Token(w, 0xE3, m.ToArray());
    }

    static void Token(MemoryStream w, byte tok, byte[] body, bool withLength = true)
    {
        w.WriteByte(tok); if (withLength) U16(w, body.Length); w.Write(body);
    }

    static void Done(MemoryStream w, byte tok, ushort status, ushort cmd, long count)
    {
        w.WriteByte(tok); U16(w, status); U16(w, cmd); w.Write(BitConverter.GetBytes(count));
    }

    static void U16(Stream w, int v) { w.WriteByte((byte)v); w.WriteByte((byte)(v >> 8)); }
    static void BVar(Stream w, string s) { w.WriteByte((byte)s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }
    static void UsVar(Stream w, string s) { U16(w, s.Length); w.Write(Encoding.Unicode.GetBytes(s)); }
}
