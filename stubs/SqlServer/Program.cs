// SQL Server stand-in for Production Management 3.0 (not part of the program): a TDS 7.4 server on
// 127.0.0.1 for Mono's System.Data.SqlClient (PRELOGIN without encryption, LOGIN7, SQL batches, RPC
// sp_executesql, Transaction Manager requests, ATTENTION, MARS through SMP) that runs every statement
// on PostgreSQL (127.0.0.1:$PM_PGPORT, user postgres, the login's database) after Tsql.Rewrite.
//   dotnet SqlServer.dll PORT                          serve
//   dotnet SqlServer.dll apply PORT DATABASE FILE...   run T-SQL files through the stand-in (batches split on GO)
using System.Net;
using System.Net.Sockets;
using System.Numerics;
using System.Text;
using System.Text.RegularExpressions;
using Npgsql;
using NpgsqlTypes;

/// <summary>
/// Listens only on the loopback address and serves each client on its own background thread, unlike
/// SQL Server, which can listen on any configured address. The apply mode logs in as pm, stops at
/// the first failing batch, prints the batch and returns 1.
/// </summary>
static class Program
{
    public static readonly bool Trace = Environment.GetEnvironmentVariable("PM_TDS_TRACE") == "1";

    static int Main(string[] args)
    {
        if (args[0] == "apply") return Apply(args);
        var listener = new TcpListener(IPAddress.Loopback, int.Parse(args[0]));
        listener.Start();
        Console.WriteLine($"SQL Server stand-in on 127.0.0.1:{args[0]}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => new Connection(client).Run()) { IsBackground = true }.Start();
        }
    }

    static int Apply(string[] args)
    {
        var cs = $"Data Source=127.0.0.1,{args[1]};Initial Catalog={args[2]};User ID=pm;Password=pm;Pooling=false";
        using var con = new System.Data.SqlClient.SqlConnection(cs);
        con.Open();
        foreach (var file in args.Skip(3))
            foreach (var batch in Regex.Split(File.ReadAllText(file), @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
            {
                if (batch.Trim().Length == 0) continue;
                try { new System.Data.SqlClient.SqlCommand(batch, con).ExecuteNonQuery(); }
                catch (System.Data.SqlClient.SqlException e) { Console.Error.WriteLine($"{file}: {e.Message}\n{batch}"); return 1; }
            }
        return 0;
    }
}

/// <summary>One client connection: one PostgreSQL connection, shared by all its MARS sessions.</summary>
sealed class Connection
{
    static readonly HashSet<string> prepared = new();
    readonly TcpClient tcp;
    readonly NetworkStream net;
    NpgsqlConnection pg;
    NpgsqlTransaction tx;
    long txId;
    int packetSize = 4096, rowCount;
    byte packetId;
    readonly Dictionary<ushort, Session> sessions = new();
    sealed class Session { public uint Seq, Received; public readonly MemoryStream Message = new(); public byte Status; }

    public Connection(TcpClient client) { tcp = client; net = client.GetStream(); }
    public int RowCount => rowCount;
    public bool InTransaction => tx != null;

    public void Run()
    {
        try
        {
            using (tcp)
            {
                ReadPlain(out _);
                Send(null, Prelogin(), 4);
                Login(ReadPlain(out _));
                while (true) Receive();
            }
        }
        catch (Exception e) when (e is EndOfStreamException || e is IOException) { }
        catch (Exception e) { Console.Error.WriteLine(e); }
        finally { pg?.Dispose(); }
    }

    byte[] Read(int n)
    {
        var b = new byte[n];
        for (int got = 0; got < n;)
        {
            int r = net.Read(b, got, n - got);
            if (r == 0) throw new EndOfStreamException();
            got += r;
        }
        return b;
    }

    /// <summary>A whole message of plain TDS packets (before MARS, or without it).</summary>
    byte[] ReadPlain(out byte type, byte[] first = null)
    {
        var m = new MemoryStream();
        while (true)
        {
            var h = first ?? Read(8);
            first = null;
            type = h[0];
            m.Write(Read((h[2] << 8 | h[3]) - 8));
            if ((h[1] & 1) != 0) return m.ToArray();
        }
    }

    void Receive()
    {
        var h = Read(8);
        if (h[0] != 0x53)
        {
            var status = h[1];
            var data = ReadPlain(out var type, h);
            Handle(null, type, status, data);
            return;
        }
        h = h.Concat(Read(8)).ToArray();   // SMP header: SMID, flags, session, length, sequence, window
        ushort sid = BitConverter.ToUInt16(h, 2);
        var payload = Read((int)BitConverter.ToUInt32(h, 4) - 16);
        switch (h[1])
        {
            case 1: sessions[sid] = new Session(); break;
            case 4: sessions.Remove(sid); break;
            case 8:
                var s = sessions[sid];
                s.Received = BitConverter.ToUInt32(h, 8);
                if (s.Message.Length == 0) s.Status = payload[1];
                s.Message.Write(payload, 8, payload.Length - 8);
                if ((payload[1] & 1) == 0) { SendSmp(sid, 2, null); break; }
                var msg = s.Message.ToArray();
                s.Message.SetLength(0);
                Handle(sid, payload[0], s.Status, msg);
                break;
        }
    }

    void SendSmp(ushort sid, byte flags, byte[] data)
    {
        var s = sessions[sid];
        var h = new byte[16];
        h[0] = 0x53; h[1] = flags;
        BitConverter.GetBytes(sid).CopyTo(h, 2);
        BitConverter.GetBytes(16 + (data?.Length ?? 0)).CopyTo(h, 4);
        BitConverter.GetBytes(flags == 8 ? s.Seq++ : s.Seq).CopyTo(h, 8);
        BitConverter.GetBytes(s.Received + 4).CopyTo(h, 12);
        net.Write(h);
        if (data != null) net.Write(data);
    }

    /// <summary>Sends a response as TDS packets of the agreed size, inside SMP DATA under MARS.</summary>
    void Send(ushort? sid, byte[] data, byte type)
    {
        int max = packetSize - 8;
        for (int off = 0; off == 0 || off < data.Length; off += max)
        {
            int n = Math.Min(max, data.Length - off);
            var p = new byte[n + 8];
            p[0] = type; p[1] = (byte)(off + n >= data.Length ? 1 : 0);
            p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8); p[5] = 51; p[6] = ++packetId;
            Array.Copy(data, off, p, 8, n);
            if (sid == null) net.Write(p); else SendSmp(sid.Value, 8, p);
        }
        net.Flush();
    }

    static byte[] Prelogin()
    {
        // VERSION 10.50.1600, ENCRYPTION NOT_SUP, INSTOPT ok, MARS on
        byte[] head = { 0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, 0xFF };
        return head.Concat(new byte[] { 10, 50, 6, 64, 0, 0, 2, 0, 1 }).ToArray();
    }

    void Login(byte[] d)
    {
        // Only the packet size and the database name are read from LOGIN7, and no user name or
        // password is checked, unlike SQL Server, which authenticates every login.
        packetSize = Math.Clamp(BitConverter.ToInt32(d, 8), 512, 32767);
        string database = Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, 68), 2 * BitConverter.ToUInt16(d, 70));
        var w = new Tds();
        try
        {
            var port = Environment.GetEnvironmentVariable("PM_PGPORT") ?? "55432";
            pg = new NpgsqlConnection($"Host=127.0.0.1;Port={port};Username=postgres;Database={database}");
            pg.Open();
            // Again when the database was dropped and made anew while the stand-in ran (no citext).
            lock (prepared)
                if (prepared.Add(database) || new NpgsqlCommand("SELECT to_regtype('citext') IS NULL", pg).ExecuteScalar() is true)
                { new NpgsqlCommand(Tsql.Setup, pg).ExecuteNonQuery(); pg.ReloadTypes(); }
        }
        catch (Exception e)
        {
            w.Error(18456, 14, $"Cannot open database \"{database}\": {e.Message}");
            w.Done(0xFD, 2, 0, 0);
            Send(null, w.ToArray(), 4);
            throw new EndOfStreamException();
        }
        w.Env(1, Tds.BVarchar(database), Tds.BVarchar("master"));
        w.Env(7, new byte[] { 5, 0x09, 0x04, 0xD0, 0x00, 0x34 }, new byte[] { 0 });
        w.Token(0xAD, t => { t.B(1); t.Raw(0x74, 0, 0, 4); t.Raw(Tds.BVarchar("Microsoft SQL Server")); t.Raw(10, 50, 6, 64); });
        w.Env(4, Tds.BVarchar(packetSize.ToString()), Tds.BVarchar("4096"));
        w.Done(0xFD, 0, 0, 0);
        Send(null, w.ToArray(), 4);
    }

    void Handle(ushort? sid, byte type, byte status, byte[] d)
    {
        var w = new Tds();
        // A reset here only rolls back an open transaction, unlike SQL Server, whose connection
        // reset also drops temporary tables and restores session settings.
        if ((status & 8) != 0 && tx != null) { tx.Rollback(); tx = null; }   // connection reset by the pool
        int p = type == 6 ? 0 : BitConverter.ToInt32(d, 0);                // ALL_HEADERS
        switch (type)
        {
            case 1: Run(Encoding.Unicode.GetString(d, p, d.Length - p), new(), w, false); break;
            case 3: Rpc(d, p, w); break;
            case 14: TransactionManager(d, p, w); break;
            case 6: w.Done(0xFD, 0x20, 0, 0); break;
            // Bulk load and any other message type not handled above get error 50000, unlike SQL
            // Server, which supports them.
            default: w.Error(50000, 16, $"TDS message type {type} is not supported"); w.Done(0xFD, 2, 0, 0); break;
        }
        Send(sid, w.ToArray(), 4);
    }

    void TransactionManager(byte[] d, int p, Tds w)
    {
        int request = BitConverter.ToUInt16(d, p);
        string name = d.Length > p + 3 ? Encoding.Unicode.GetString(d, p + 4, 2 * d[p + 3]) : "";
        if (request == 7 || request == 8) name = Encoding.Unicode.GetString(d, p + 3, 2 * d[p + 2]);
        try
        {
            // Only begin, commit, rollback and save requests act. Any other request type is
            // answered with a plain DONE and nothing is done. Begin ignores the isolation level
            // and the transaction name sent with it, unlike SQL Server, which applies them.
            switch (request)
            {
                case 5: Begin(w); break;
                case 7: tx.Commit(); tx = null; w.Env(9, new byte[] { 0 }, Descriptor()); break;
                case 8 when name.Length > 0: tx.Rollback(name); break;
                case 8: tx?.Rollback(); tx = null; w.Env(10, new byte[] { 0 }, Descriptor()); break;
                case 9: tx.Save(Encoding.Unicode.GetString(d, p + 3, 2 * d[p + 2])); break;
            }
            int flags = p + 3 + 2 * d[p + 2];
            if ((request == 7 || request == 8) && name.Length == 0 && flags < d.Length && (d[flags] & 1) != 0) Begin(w);
            w.Done(0xFD, 0, 0, 0);
        }
        catch (Exception e) { w.Error(3902, 16, e.Message); w.Done(0xFD, 2, 0, 0); }
    }

    void Begin(Tds w) { tx = pg.BeginTransaction(); txId++; w.Env(8, Descriptor(), new byte[] { 0 }); }
    byte[] Descriptor() => new byte[] { 8 }.Concat(BitConverter.GetBytes(txId)).ToArray();

    void Rpc(byte[] d, int p, Tds w)
    {
        var r = new BinaryReader(new MemoryStream(d, p, d.Length - p), Encoding.Unicode);
        int nameLength = r.ReadUInt16();
        string proc = nameLength == 0xFFFF ? (r.ReadUInt16() == 10 ? "sp_executesql" : "?") : new string(r.ReadChars(nameLength));
        r.ReadUInt16();
        var values = new List<(string Name, object Value, NpgsqlDbType Type)>();
        while (r.BaseStream.Position < r.BaseStream.Length)
        {
            string name = new string(r.ReadChars(r.ReadByte()));
            r.ReadByte();
            var (value, type) = Param.Read(r);
            values.Add((name.StartsWith('@') || name.Length == 0 ? name : "@" + name, value, type));
        }
        // Only sp_executesql runs, given by name or by procedure id 10. Every other procedure,
        // including the prepare and execute procedures SQL Server has built in, gets error 2812.
        if (!proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
        {
            w.Error(2812, 16, $"Could not find stored procedure '{proc}'.");
            w.Done(0xFE, 2, 0, 0);
            return;
        }
        var parameters = values.Skip(2).ToDictionary(v => v.Name, v => (v.Value, v.Type), StringComparer.OrdinalIgnoreCase);
        Run((string)values[0].Value, parameters, w, true);
    }

    /// <summary>Runs a batch statement by statement; stops at the first error, as the client raises it.</summary>
    void Run(string sql, Dictionary<string, (object Value, NpgsqlDbType Type)> parameters, Tds w, bool rpc)
    {
        byte done = rpc ? (byte)0xFF : (byte)0xFD;
        int status = 0;
        foreach (var statement in Tsql.Split(sql))
        {
            Tsql.Statement st = null;
            try
            {
                st = Tsql.Rewrite(statement, this);
                if (st == null) continue;
                if (Program.Trace) Console.WriteLine(st.Sql);
                if (tx != null) tx.Save("tds");
                Execute(st, parameters, w, done);
                if (tx != null) tx.Release("tds");
            }
            catch (Exception e)
            {
                if (tx != null) tx.Rollback("tds");
                Console.Error.WriteLine($"{e.Message}\n  T-SQL: {string.Join(" ", statement.Select(t => t.Text))}\n  SQL:   {st?.Sql}");
                w.Error(e is PostgresException pe ? Number(pe.SqlState) : 50000, 16, e is PostgresException pm ? pm.MessageText : e.Message);
                w.Done(done, 3, 0, 0);
                status = 2;
                // The batch ends at the first failing statement, unlike SQL Server, where a
                // statement-level error such as a key violation lets the rest of the batch run
                // when XACT_ABORT is off.
                break;
            }
        }
        if (rpc) { w.B(0x79); w.I32(0); w.Done(0xFE, status, 0, 0); }
        else w.Done(0xFD, status, 0, 0);
    }

    /// <summary>
    /// Only these five PostgreSQL states map to their SQL Server error numbers. Every other failure
    /// is reported as 50000, unlike SQL Server, which gives each error its own number.
    /// </summary>
    static int Number(string state) => state switch { "23505" => 2627, "23503" => 547, "23502" => 515, "42P01" => 208, "42703" => 207, _ => 50000 };

    void Execute(Tsql.Statement st, Dictionary<string, (object Value, NpgsqlDbType Type)> parameters, Tds w, byte done)
    {
        using var cmd = new NpgsqlCommand(st.Sql, pg, tx);
        foreach (var name in st.Parameters)
        {
            if (!parameters.TryGetValue(name, out var p)) throw new InvalidOperationException($"Must declare the scalar variable \"{name}\".");
            var (value, type) = p;
            cmd.Parameters.Add(new NpgsqlParameter { Value = value ?? DBNull.Value, NpgsqlDbType = type });
        }
        using var r = cmd.ExecuteReader();
        if (r.FieldCount == 0)
        {
            rowCount = Math.Max(r.RecordsAffected, 0);
            w.Done(done, r.RecordsAffected >= 0 ? 0x11 : 1, st.Command, rowCount);
            return;
        }
        var rows = new List<object[]>();
        while (r.Read())
        {
            var row = new object[r.FieldCount];
            r.GetValues(row);
            rows.Add(row);
        }
        var schema = r.GetColumnSchema();
        var columns = Enumerable.Range(0, r.FieldCount).Select(i => Column.Of(schema[i], r.GetDataTypeName(i), rows, i, st.Names)).ToList();
        w.ColumnMetadata(columns);
        foreach (var row in rows) w.Row(columns, row);
        rowCount = rows.Count;
        w.Done(done, 0x11, 0xC1, rows.Count);
    }
}

/// <summary>A result column with the type SQL Server would give it.</summary>
sealed class Column
{
    public string Name;
    public byte Type, Precision, Scale;   // TDS type: 0x26 int, 0x68 bit, 0x6D float, 0x6A decimal, 0x6F datetime, 0x28 date, 0xE7 nvarchar, 0xA5 varbinary
    public int Size;                      // bytes; 0xFFFF for (max), sent as PLP

    public static Column Of(Npgsql.Schema.NpgsqlDbColumn s, string pgType, List<object[]> rows, int i, Dictionary<string, string> names)
    {
        var c = new Column { Name = names.TryGetValue(s.ColumnName, out var n) ? n : s.ColumnName == "?column?" ? "" : s.ColumnName };
        var values = rows.Select(row => row[i]).Where(v => v is not DBNull);
        switch (pgType == "date" ? TypeCode.DateTime : System.Type.GetTypeCode(s.DataType))
        {
            case TypeCode.Int16: c.Type = 0x26; c.Size = 2; break;
            case TypeCode.Int32: c.Type = 0x26; c.Size = 4; break;
            // COUNT(*) and SUM(int) are bigint in PostgreSQL, int in SQL Server
            case TypeCode.Int64: c.Type = 0x26; c.Size = s.TableOID == 0 && values.All(v => (long)v is >= int.MinValue and <= int.MaxValue) ? 4 : 8; break;
            case TypeCode.Boolean: c.Type = 0x68; c.Size = 1; break;
            case TypeCode.Single: c.Type = 0x6D; c.Size = 4; break;
            case TypeCode.Double: c.Type = 0x6D; c.Size = 8; break;
            case TypeCode.Decimal:
                c.Type = 0x6A; c.Size = 17;
                c.Scale = (byte)(s.NumericScale ?? values.Select(v => (int)((decimal.GetBits((decimal)v)[3] >> 16) & 0xFF)).DefaultIfEmpty(0).Max());
                c.Precision = (byte)(s.NumericPrecision is int p and > 0 and <= 38 ? p : 38);
                break;
            case TypeCode.DateTime: c.Type = pgType == "date" ? (byte)0x28 : (byte)0x6F; c.Size = 8; break;
            default:
                if (s.DataType == typeof(byte[]))
                {
                    c.Type = 0xA5;
                    c.Size = values.Any(v => ((byte[])v).Length > 8000) ? 0xFFFF : 8000;
                }
                else
                {
                    c.Type = 0xE7;
                    // The choice of nvarchar(max) depends on the values returned: any value longer
                    // than 4000 characters makes the column (max). SQL Server takes it from the
                    // declared type instead, and the same choice is made for varbinary above.
                    c.Size = values.Any(v => Convert.ToString(v).Length > 4000) ? 0xFFFF : s.ColumnSize is int z and > 0 and <= 4000 ? 2 * z : 8000;
                }
                break;
        }
        return c;
    }
}

/// <summary>Builds a TDS token stream.</summary>
sealed class Tds
{
    static readonly DateTime Epoch1900 = new(1900, 1, 1);
    static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };
    readonly MemoryStream m = new();

    public byte[] ToArray() => m.ToArray();
    public void B(int b) => m.WriteByte((byte)b);
    public void Raw(params byte[] b) => m.Write(b);
    public void U16(int v) => Raw(BitConverter.GetBytes((ushort)v));
    public void I32(int v) => Raw(BitConverter.GetBytes(v));
    public static byte[] BVarchar(string s) => new[] { (byte)s.Length }.Concat(Encoding.Unicode.GetBytes(s)).ToArray();

    public void Token(byte type, Action<Tds> body)
    {
        var t = new Tds();
        body(t);
        B(type); U16((int)t.m.Length); Raw(t.ToArray());
    }

    public void Env(byte type, byte[] newValue, byte[] oldValue) => Token(0xE3, t => { t.B(type); t.Raw(newValue); t.Raw(oldValue); });

    public void Done(byte token, int status, int command, long count)
    {
        B(token); U16(status); U16(command); Raw(BitConverter.GetBytes(count));
    }

    public void Error(int number, byte severity, string message) => Token(0xAA, t =>
    {
        t.I32(number); t.B(1); t.B(severity);
        t.U16(message.Length); t.Raw(Encoding.Unicode.GetBytes(message));
        t.Raw(BVarchar("PM")); t.B(0); t.I32(1);
    });

    public void ColumnMetadata(List<Column> columns)
    {
        B(0x81); U16(columns.Count);
        foreach (var c in columns)
        {
            I32(0); U16(1); B(c.Type);
            switch (c.Type)
            {
                case 0x28: break;
                case 0x6A: B(c.Size); B(c.Precision); B(c.Scale); break;
                case 0xE7: U16(c.Size); Raw(Collation); break;
                case 0xA5: U16(c.Size); break;
                default: B(c.Size); break;
            }
            Raw(BVarchar(c.Name.Length > 128 ? c.Name[..128] : c.Name));
        }
    }

    public void Row(List<Column> columns, object[] row)
    {
        B(0xD1);
        for (int i = 0; i < columns.Count; i++)
        {
            var c = columns[i];
            var v = row[i];
            if (v is DBNull)
            {
                if (c.Size == 0xFFFF) Raw(BitConverter.GetBytes(ulong.MaxValue));
                else if (c.Type is 0xE7 or 0xA5) U16(0xFFFF);
                else B(0);
                continue;
            }
            switch (c.Type)
            {
                case 0x26: B(c.Size); Raw(c.Size switch { 2 => BitConverter.GetBytes(Convert.ToInt16(v)), 4 => BitConverter.GetBytes(Convert.ToInt32(v)), _ => BitConverter.GetBytes(Convert.ToInt64(v)) }); break;
                case 0x68: B(1); B((bool)v ? 1 : 0); break;
                case 0x6D: B(c.Size); Raw(c.Size == 4 ? BitConverter.GetBytes((float)v) : BitConverter.GetBytes((double)v)); break;
                case 0x6A:
                    var d = Math.Round((decimal)v, c.Scale);
                    var magnitude = BigInteger.Abs(new BigInteger(d * (decimal)Math.Pow(10, c.Scale))).ToByteArray();
                    B(17); B(d < 0 ? 0 : 1); Raw(magnitude.Concat(new byte[16]).Take(16).ToArray());
                    break;
                case 0x6F:
                    var t = (DateTime)v;
                    long ticks = (long)Math.Round(t.TimeOfDay.Ticks * 300.0 / TimeSpan.TicksPerSecond);
                    B(8); I32((t.Date - Epoch1900).Days + (int)(ticks / (300L * 86400))); I32((int)(ticks % (300L * 86400)));
                    break;
                case 0x28: B(3); Raw(BitConverter.GetBytes((v is DateOnly d0 ? d0 : DateOnly.FromDateTime((DateTime)v)).DayNumber)[..3]); break;
                default:
                    var bytes = c.Type == 0xA5 ? (byte[])v : Encoding.Unicode.GetBytes(v is DateTime dt ? dt.ToString("yyyy-MM-dd HH:mm:ss") : Convert.ToString(v, System.Globalization.CultureInfo.InvariantCulture));
                    if (c.Size != 0xFFFF) { U16(bytes.Length); Raw(bytes); break; }
                    Raw(BitConverter.GetBytes((ulong)bytes.Length));
                    if (bytes.Length > 0) { I32(bytes.Length); Raw(bytes); }
                    I32(0);
                    break;
            }
        }
    }
}

/// <summary>Reads one RPC parameter value (TYPE_INFO then the value) into a value for Npgsql.</summary>
static class Param
{
    public static (object, NpgsqlDbType) Read(BinaryReader r)
    {
        byte type = r.ReadByte();
        switch (type)
        {
            case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F: case 0x24:   // INTN BITN FLTN MONEYN DATETIMN GUID
            {
                r.ReadByte();
                int n = r.ReadByte();
                if (n == 0) return (null, Null(type));
                var b = r.ReadBytes(n);
                return type switch
                {
                    0x26 => n switch { 1 => ((short)b[0], NpgsqlDbType.Smallint), 2 => (BitConverter.ToInt16(b), NpgsqlDbType.Smallint), 4 => (BitConverter.ToInt32(b), NpgsqlDbType.Integer), _ => (BitConverter.ToInt64(b), NpgsqlDbType.Bigint) },
                    0x68 => (b[0] != 0, NpgsqlDbType.Boolean),
                    0x6D => n == 4 ? (BitConverter.ToSingle(b), NpgsqlDbType.Real) : (BitConverter.ToDouble(b), NpgsqlDbType.Double),
                    0x6E => (n == 4 ? BitConverter.ToInt32(b) / 10000m : ((long)BitConverter.ToInt32(b) << 32 | BitConverter.ToUInt32(b, 4)) / 10000m, NpgsqlDbType.Numeric),
                    0x6F => (n == 4 ? new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b)).AddMinutes(BitConverter.ToUInt16(b, 2))
                                    : new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b)).AddTicks((long)Math.Round(BitConverter.ToUInt32(b, 4) * (TimeSpan.TicksPerSecond / 300.0))), NpgsqlDbType.Timestamp),
                    _ => (new Guid(b), NpgsqlDbType.Uuid),
                };
            }
            case 0x6A: case 0x6C:   // DECIMALN NUMERICN
            {
                r.ReadByte(); r.ReadByte();
                byte scale = r.ReadByte();
                int n = r.ReadByte();
                if (n == 0) return (null, NpgsqlDbType.Numeric);
                bool positive = r.ReadByte() == 1;
                var magnitude = new BigInteger(r.ReadBytes(n - 1).Concat(new byte[] { 0 }).ToArray());
                var value = (decimal)magnitude / (decimal)BigInteger.Pow(10, scale);
                return (positive ? value : -value, NpgsqlDbType.Numeric);
            }
            case 0x28: case 0x29: case 0x2A:   // DATEN TIMEN DATETIME2N
            {
                int scale = type == 0x28 ? 0 : r.ReadByte();
                int n = r.ReadByte();
                if (n == 0) return (null, type == 0x29 ? NpgsqlDbType.Time : type == 0x28 ? NpgsqlDbType.Date : NpgsqlDbType.Timestamp);
                var b = r.ReadBytes(n).Concat(new byte[8]).ToArray();
                int timeLength = type == 0x28 ? 0 : scale <= 2 ? 3 : scale <= 4 ? 4 : 5;
                long time = (long)(BitConverter.ToUInt64(b) & ((1UL << (8 * timeLength)) - 1)) * (long)Math.Pow(10, 7 - scale);
                var date = type == 0x29 ? DateTime.MinValue : DateTime.MinValue.AddDays(BitConverter.ToInt32(b, timeLength) & 0xFFFFFF);
                return type switch { 0x28 => (date, NpgsqlDbType.Date), 0x29 => (new TimeSpan(time), NpgsqlDbType.Time), _ => (date.AddTicks(time), NpgsqlDbType.Timestamp) };
            }
            case 0xE7: case 0xEF: case 0xA7: case 0xAF: case 0xA5: case 0xAD:   // N/VARCHAR N/CHAR VAR/BINARY
            {
                int size = r.ReadUInt16();
                bool text = type != 0xA5 && type != 0xAD;
                if (text) r.ReadBytes(5);
                byte[] b;
                if (size == 0xFFFF)
                {
                    if (r.ReadUInt64() == ulong.MaxValue) b = null;
                    else
                    {
                        var m = new MemoryStream();
                        for (int chunk; (chunk = r.ReadInt32()) != 0;) m.Write(r.ReadBytes(chunk));
                        b = m.ToArray();
                    }
                }
                else
                {
                    int n = r.ReadUInt16();
                    b = n == 0xFFFF ? null : r.ReadBytes(n);
                }
                return Bytes(type, b);
            }
            case 0x63: case 0x23: case 0x22:   // NTEXT TEXT IMAGE
            {
                r.ReadInt32();
                if (type != 0x22) r.ReadBytes(5);
                int n = r.ReadInt32();
                return Bytes(type, n == -1 ? null : r.ReadBytes(n));
            }
            default: throw new FormatException($"Parameter type 0x{type:X2} is not supported");
        }
    }

    static (object, NpgsqlDbType) Bytes(byte type, byte[] b) => type switch
    {
        0xA5 or 0xAD or 0x22 => (b, NpgsqlDbType.Bytea),
        0xE7 or 0xEF or 0x63 => (b == null ? null : Encoding.Unicode.GetString(b), NpgsqlDbType.Unknown),
        _ => (b == null ? null : Encoding.Latin1.GetString(b), NpgsqlDbType.Unknown),
    };

    static NpgsqlDbType Null(byte type) => type switch
    {
        0x68 => NpgsqlDbType.Boolean, 0x6D => NpgsqlDbType.Double, 0x6E => NpgsqlDbType.Numeric, 0x6F => NpgsqlDbType.Timestamp, 0x24 => NpgsqlDbType.Uuid, _ => NpgsqlDbType.Integer,
    };
}
