// Part of the SQL Server stand-in (see Program.cs): the TDS wire protocol, reading the client's
// packets and writing tokens (column metadata, rows, done, errors, environment changes).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace SqlServerStandIn
{
    /// <summary>One parameter of an RPC request as the client sent it.</summary>
    sealed class ProcArg { public string Name; public object Value; public bool IsOutput, IsDefault; public TType Type; }

    /// <summary>Builds the tokens of one response (COLMETADATA, ROW, DONE, ERROR, ...) in memory.</summary>
    sealed class TdsWriter
    {
        readonly MemoryStream buffer = new();
        readonly BinaryWriter writer;
        int lastDone = -1;
        public static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 }; // SQL_Latin1_General_CP1_CI_AS
        public TdsWriter() { writer = new BinaryWriter(buffer, Encoding.Unicode); }

        void BVarChar(string s) { s ??= ""; writer.Write((byte)s.Length); writer.Write(Encoding.Unicode.GetBytes(s)); }
        void USVarChar(string s) { s ??= ""; writer.Write((ushort)s.Length); writer.Write(Encoding.Unicode.GetBytes(s)); }
        int Begin(byte token) { writer.Write(token); int at = (int)buffer.Position; writer.Write((ushort)0); return at; }
        void End(int at) { long p = buffer.Position; buffer.Position = at; writer.Write((ushort)(p - at - 2)); buffer.Position = p; }

        public void EnvChange(byte type, string nv, string ov) { int at = Begin(0xE3); writer.Write(type); BVarChar(nv); BVarChar(ov); End(at); }
        public void EnvChange(byte type, byte[] nv, byte[] ov) { int at = Begin(0xE3); writer.Write(type); writer.Write((byte)nv.Length); writer.Write(nv); writer.Write((byte)ov.Length); writer.Write(ov); End(at); }

        public void LoginAck(uint tdsVersion)
        {
            int at = Begin(0xAD); writer.Write((byte)1);
            writer.Write(new[] { (byte)(tdsVersion >> 24), (byte)(tdsVersion >> 16), (byte)(tdsVersion >> 8), (byte)tdsVersion });
            BVarChar("Microsoft SQL Server"); writer.Write(new byte[] { 11, 0, 0x0B, 0xB8 }); End(at);
        }

        public void Message(bool error, int number, byte cls, string msg, string proc, int line)
        {
            int at = Begin(error ? (byte)0xAA : (byte)0xAB);
            // Every info and error message gives SQLSTANDIN as its server name, and state 1
            // always, whereas SQL Server sends its own instance name and a state that varies with
            // the error.
            writer.Write(number); writer.Write((byte)1); writer.Write(cls); USVarChar(msg); BVarChar("SQLSTANDIN"); BVarChar(proc); writer.Write(line); End(at);
        }

        public void Done(byte token, ushort status, ushort curcmd, long count)
        {
            lastDone = (int)buffer.Position;
            writer.Write(token); writer.Write(status); writer.Write(curcmd); writer.Write(count);
        }

        public void ReturnStatus(int v) { writer.Write((byte)0x79); writer.Write(v); }

        public void ReturnValue(int ordinal, string name, TType t, object v)
        {
            writer.Write((byte)0xAC); writer.Write((ushort)ordinal); BVarChar(name); writer.Write((byte)1); writer.Write(0u); writer.Write((ushort)1);
            t = Fit(t, new[] { v }); TypeInfo(t); Value(t, v);
        }

        public void ColMetadata(IList<string> names, IList<TType> types)
        {
            writer.Write((byte)0x81); writer.Write((ushort)names.Count);
            // Each column is sent with user type 0 and flags 0x09, so every column is announced as
            // nullable, even where SQL Server would mark a column NOT NULL.
            for (int i = 0; i < names.Count; i++) { writer.Write(0u); writer.Write((ushort)0x09); TypeInfo(types[i]); BVarChar(names[i]); }
        }

        public void Row(object[] values, IList<TType> types)
        {
            writer.Write((byte)0xD1);
            for (int i = 0; i < types.Count; i++) Value(types[i], values[i]);
        }

        /// <summary>Widens a type so every value fits: int to bigint, strings and binaries to their max form.</summary>
        public static TType Fit(TType t, IEnumerable<object> values)
        {
            if (t == null) t = values.Select(Conv.TypeOfValue).FirstOrDefault(x => x != null) ?? TType.Int;
            if (t.Name == "int" && values.Any(v => v is long l && (l < int.MinValue || l > int.MaxValue))) return TType.BigInt;
            if (t.IsString && !t.IsLob)
            {
                int max = values.Select(v => v is string s ? s.Length : v == null ? 0 : Convert.ToString(v, Conv.Inv).Length).DefaultIfEmpty(0).Max();
                int len = Math.Max(Math.Max(t.Length, max), 1);
                // Every non-max string type, char and varchar included, goes out as nvarchar,
                // which becomes nvarchar(max) above 4000 characters. SQL Server keeps a column's
                // declared type and length, and it sends varchar as single-byte data with that
                // column's own collation.
                return new TType("nvarchar", len > 4000 ? -1 : len);
            }
            if (t.IsString) return new TType("nvarchar", -1);
            if (t.IsBinary && !t.IsLob)
            {
                int max = values.Select(v => v is byte[] b ? b.Length : 0).DefaultIfEmpty(0).Max();
                int len = Math.Max(Math.Max(t.Length, max), 1);
                return new TType("varbinary", len > 8000 ? -1 : len);
            }
            if (t.IsBinary) return new TType("varbinary", -1);
            // time and datetime2 columns are sent as datetime, and sql_variant as nvarchar. A
            // client therefore gets other CLR types than it would from SQL Server, which sends
            // these in their own TDS types.
            if (t.Name is "time" or "datetime2" or "sql_variant") return t.Name == "sql_variant" ? TType.NVarChar : TType.DateTime;
            return t;
        }

        static int DecSize(int p) => p <= 9 ? 5 : p <= 19 ? 9 : p <= 28 ? 13 : 17;

        void TypeInfo(TType t)
        {
            switch (t.Name)
            {
                case "tinyint": writer.Write((byte)0x26); writer.Write((byte)1); break;
                case "smallint": writer.Write((byte)0x26); writer.Write((byte)2); break;
                case "int": writer.Write((byte)0x26); writer.Write((byte)4); break;
                case "bigint": writer.Write((byte)0x26); writer.Write((byte)8); break;
                case "bit": writer.Write((byte)0x68); writer.Write((byte)1); break;
                case "money": writer.Write((byte)0x6E); writer.Write((byte)8); break;
                case "smallmoney": writer.Write((byte)0x6E); writer.Write((byte)4); break;
                case "decimal": case "numeric":
                    writer.Write(t.Name == "decimal" ? (byte)0x6A : (byte)0x6C); writer.Write((byte)DecSize(t.Precision)); writer.Write((byte)t.Precision); writer.Write((byte)t.Scale); break;
                case "float": writer.Write((byte)0x6D); writer.Write((byte)8); break;
                case "real": writer.Write((byte)0x6D); writer.Write((byte)4); break;
                case "datetime": writer.Write((byte)0x6F); writer.Write((byte)8); break;
                case "smalldatetime": writer.Write((byte)0x6F); writer.Write((byte)4); break;
                case "date": writer.Write((byte)0x28); break;
                case "uniqueidentifier": writer.Write((byte)0x24); writer.Write((byte)16); break;
                case "varbinary": writer.Write((byte)0xA5); writer.Write(t.Length == -1 ? (ushort)0xFFFF : (ushort)t.Length); break;
                default: writer.Write((byte)0xE7); writer.Write(t.Length == -1 ? (ushort)0xFFFF : (ushort)(t.Length * 2)); writer.Write(Collation); break;
            }
        }

        void Value(TType t, object v)
        {
            v = Conv.To(t, v);
            if (v == null)
            {
                if (t.Length == -1 && (t.IsString || t.IsBinary)) writer.Write(ulong.MaxValue);
                else if (t.IsString || t.IsBinary) writer.Write((ushort)0xFFFF);
                else writer.Write((byte)0);
                return;
            }
            switch (t.Name)
            {
                case "tinyint": writer.Write((byte)1); writer.Write((byte)(long)v); break;
                case "smallint": writer.Write((byte)2); writer.Write((short)(long)v); break;
                case "int": writer.Write((byte)4); writer.Write((int)(long)v); break;
                case "bigint": writer.Write((byte)8); writer.Write((long)v); break;
                case "bit": writer.Write((byte)1); writer.Write((byte)(long)v); break;
                case "money": { long m = (long)Math.Round((decimal)(double)v * 10000m); writer.Write((byte)8); writer.Write((int)(m >> 32)); writer.Write((uint)m); break; }
                case "smallmoney": writer.Write((byte)4); writer.Write((int)Math.Round((double)v * 10000)); break;
                case "decimal": case "numeric":
                    {
                        var n = Conv.Scaled((double)v, t.Scale); int size = DecSize(t.Precision);
                        var mag = System.Numerics.BigInteger.Abs(n).ToByteArray(); Array.Resize(ref mag, size - 1);
                        writer.Write((byte)size); writer.Write(n.Sign < 0 ? (byte)0 : (byte)1); writer.Write(mag); break;
                    }
                case "float": writer.Write((byte)8); writer.Write((double)v); break;
                case "real": writer.Write((byte)4); writer.Write((float)(double)v); break;
                case "datetime": case "smalldatetime": case "date":
                    {
                        var d = Conv.ParseDate((string)v);
                        if (t.Name == "date") { int days = (int)(d.Date - DateTime.MinValue).TotalDays; writer.Write((byte)3); writer.Write((byte)days); writer.Write((byte)(days >> 8)); writer.Write((byte)(days >> 16)); break; }
                        int day = (int)(d.Date - new DateTime(1900, 1, 1)).TotalDays;
                        if (t.Name == "smalldatetime") { writer.Write((byte)4); writer.Write((ushort)day); writer.Write((ushort)d.TimeOfDay.TotalMinutes); break; }
                        long ticks = (long)Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3);
                        if (ticks >= 25920000) { day++; ticks = 0; }
                        writer.Write((byte)8); writer.Write(day); writer.Write((uint)ticks); break;
                    }
                case "uniqueidentifier": writer.Write((byte)16); writer.Write(Guid.Parse((string)v).ToByteArray()); break;
                default:
                    {
                        byte[] b = v as byte[] ?? Encoding.Unicode.GetBytes((string)v);
                        if (t.Length != -1) { writer.Write((ushort)b.Length); writer.Write(b); }
                        else { writer.Write((ulong)b.Length); if (b.Length > 0) { writer.Write(b.Length); writer.Write(b); } writer.Write(0); }
                        break;
                    }
            }
        }

        /// <summary>The response bytes; the last DONE loses its MORE bit (or a final DONE is added).</summary>
        public byte[] Finish()
        {
            if (lastDone < 0 || lastDone + 13 != buffer.Length) Done(0xFD, 0, 0, 0);
            var b = buffer.ToArray(); b[lastDone + 1] &= 0xFE;
            buffer.SetLength(0); lastDone = -1;
            return b;
        }
    }

    /// <summary>Reads client values of every TYPE_INFO the framework's SqlClient sends in RPC parameters.</summary>
    static class TdsReader
    {
        static string Utf16(BinaryReader r, int chars) => Encoding.Unicode.GetString(r.ReadBytes(chars * 2));

        static byte[] Plp(BinaryReader r)
        {
            ulong total = r.ReadUInt64();
            if (total == ulong.MaxValue) return null;
            var ms = new MemoryStream();
            for (uint n; (n = r.ReadUInt32()) != 0;) ms.Write(r.ReadBytes((int)n));
            return ms.ToArray();
        }

        public static (TType, object) ReadValue(BinaryReader r)
        {
            byte tt = r.ReadByte();
            switch (tt)
            {
                case 0x1F: return (TType.Int, null);
                case 0x30: return (new TType("tinyint"), (long)r.ReadByte());
                case 0x32: return (TType.Bit, (long)r.ReadByte());
                case 0x34: return (new TType("smallint"), (long)r.ReadInt16());
                case 0x38: return (TType.Int, (long)r.ReadInt32());
                case 0x7F: return (TType.BigInt, r.ReadInt64());
                case 0x3B: return (new TType("real"), (double)r.ReadSingle());
                case 0x3E: return (TType.Float, r.ReadDouble());
                case 0x3C: return (TType.Money, Money8(r));
                case 0x7A: return (new TType("smallmoney"), r.ReadInt32() / 10000.0);
                case 0x3D: return (TType.DateTime, DateTime8(r));
                case 0x3A: return (new TType("smalldatetime"), DateTime4(r));
            }
            if (tt is 0x26 or 0x68 or 0x6D or 0x6E or 0x6F or 0x24)
            {
                byte max = r.ReadByte(), len = r.ReadByte();
                TType t = tt switch
                {
                    0x26 => max switch { 1 => new TType("tinyint"), 2 => new TType("smallint"), 8 => TType.BigInt, _ => TType.Int },
                    0x68 => TType.Bit, 0x6D => max == 4 ? new TType("real") : TType.Float, 0x6E => max == 4 ? new TType("smallmoney") : TType.Money,
                    0x6F => max == 4 ? new TType("smalldatetime") : TType.DateTime, _ => TType.Guid
                };
                if (len == 0) return (t, null);
                object v = (tt, len) switch
                {
                    (0x26, 1) => (long)r.ReadByte(), (0x26, 2) => (long)r.ReadInt16(), (0x26, 4) => (long)r.ReadInt32(), (0x26, _) => r.ReadInt64(),
                    (0x68, _) => r.ReadByte() != 0 ? 1L : 0L, (0x6D, 4) => (double)r.ReadSingle(), (0x6D, _) => r.ReadDouble(),
                    (0x6E, 4) => r.ReadInt32() / 10000.0, (0x6E, _) => Money8(r), (0x6F, 4) => DateTime4(r), (0x6F, _) => DateTime8(r),
                    _ => new Guid(r.ReadBytes(16)).ToString("D").ToUpperInvariant()
                };
                return (t, v);
            }
            switch (tt)
            {
                case 0x6A: case 0x6C:
                    {
                        r.ReadByte(); byte p = r.ReadByte(), s = r.ReadByte(), len = r.ReadByte();
                        var t = new TType("decimal", 0, p, s);
                        if (len == 0) return (t, null);
                        bool pos = r.ReadByte() == 1;
                        var mag = new System.Numerics.BigInteger(r.ReadBytes(len - 1).Concat(new byte[] { 0 }).ToArray());
                        // The exact decimal is turned into a double, so digits beyond double
                        // precision are lost, while SQL Server keeps decimals exact up to 38
                        // digits.
                        double d = (double)((decimal)mag / (decimal)Math.Pow(10, s));
                        return (t, pos ? d : -d);
                    }
                case 0x28:
                    {
                        byte len = r.ReadByte(); if (len == 0) return (new TType("date"), null);
                        var b = r.ReadBytes(3); return (new TType("date"), Conv.StoredDate(DateTime.MinValue.AddDays(b[0] | b[1] << 8 | b[2] << 16)));
                    }
                case 0x29: case 0x2A: case 0x2B:
                    {
                        byte scale = r.ReadByte(), len = r.ReadByte();
                        var t = tt == 0x29 ? new TType("time") : TType.DateTime;
                        if (len == 0) return (t, null);
                        int tlen = len - (tt == 0x29 ? 0 : 3) - (tt == 0x2B ? 2 : 0);
                        var tb = r.ReadBytes(tlen).Concat(new byte[8]).ToArray();
                        double secs = BitConverter.ToUInt64(tb, 0) / Math.Pow(10, scale);
                        DateTime d = DateTime.MinValue;
                        if (tt != 0x29) { var b = r.ReadBytes(3); d = d.AddDays(b[0] | b[1] << 8 | b[2] << 16); }
                        // The offset of a datetimeoffset parameter is read and dropped, where SQL
                        // Server would keep it. A time parameter is cut to milliseconds in the
                        // text returned below.
                        if (tt == 0x2B) r.ReadInt16();
                        d = d.AddSeconds(secs);
                        return (t, tt == 0x29 ? d.ToString("HH:mm:ss.fff", Conv.Inv) : Conv.StoredDate(d));
                    }
                case 0xA7: case 0xAF: case 0xE7: case 0xEF:
                    {
                        ushort max = r.ReadUInt16(); r.ReadBytes(5);
                        bool uni = tt is 0xE7 or 0xEF;
                        string name = tt switch { 0xA7 => "varchar", 0xAF => "char", 0xE7 => "nvarchar", _ => "nchar" };
                        var t = new TType(name, max == 0xFFFF ? -1 : uni ? max / 2 : max);
                        byte[] b;
                        if (max == 0xFFFF) b = Plp(r);
                        else { ushort len = r.ReadUInt16(); b = len == 0xFFFF ? null : r.ReadBytes(len); }
                        return (t, b == null ? null : (uni ? Encoding.Unicode : Conv.Ansi).GetString(b));
                    }
                case 0xA5: case 0xAD:
                    {
                        ushort max = r.ReadUInt16();
                        var t = new TType(tt == 0xA5 ? "varbinary" : "binary", max == 0xFFFF ? -1 : max);
                        if (max == 0xFFFF) return (t, Plp(r));
                        ushort len = r.ReadUInt16(); return (t, len == 0xFFFF ? null : r.ReadBytes(len));
                    }
                case 0x23: case 0x63: case 0x22:
                    {
                        r.ReadInt32(); if (tt != 0x22) r.ReadBytes(5);
                        var t = new TType(tt == 0x23 ? "text" : tt == 0x63 ? "ntext" : "image");
                        int len = r.ReadInt32(); if (len == -1) return (t, null);
                        var b = r.ReadBytes(len);
                        return (t, tt == 0x22 ? b : (tt == 0x63 ? Encoding.Unicode : Conv.Ansi).GetString(b));
                    }
                case 0xF1:
                    {
                        if (r.ReadByte() != 0) throw new TsqlError(40000, "Typed xml parameters are not supported by the stand-in.");
                        var b = Plp(r); return (new TType("xml"), b == null ? null : Encoding.Unicode.GetString(b));
                    }
            }
            throw new TsqlError(40000, $"The stand-in does not read parameters of TDS type 0x{tt:X2}.");
        }

        static double Money8(BinaryReader r) { long hi = r.ReadInt32(); long lo = r.ReadUInt32(); return (double)((decimal)((hi << 32) | lo) / 10000m); }
        static string DateTime8(BinaryReader r) { int days = r.ReadInt32(); uint ticks = r.ReadUInt32(); return Conv.StoredDate(new DateTime(1900, 1, 1).AddDays(days).AddMilliseconds(Math.Round(ticks / 0.3))); }
        static string DateTime4(BinaryReader r) { ushort days = r.ReadUInt16(), mins = r.ReadUInt16(); return Conv.StoredDate(new DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins)); }

        public static string ReadUtf16(BinaryReader r, int chars) => Utf16(r, chars);
    }

    /// <summary>The listener: one thread and one Session per client connection.</summary>
    sealed class TdsServer
    {
        readonly string dataDir; readonly int port;
        int nextSpid = 51;
        public TdsServer(string dataDir, int port) { this.dataDir = dataDir; this.port = port; }

        public void Run()
        {
            var l = new TcpListener(IPAddress.Loopback, port);
            l.Start();
            Console.WriteLine($"SqlServer stand-in listening on 127.0.0.1:{port}, databases in {dataDir}");
            while (true)
            {
                var c = l.AcceptTcpClient();
                new Thread(() => Serve(c)) { IsBackground = true }.Start();
            }
        }

        void Serve(TcpClient client)
        {
            using var _ = client;
            client.NoDelay = true;
            var s = client.GetStream();
            Session session = null;
            int packetSize = 4096;
            try
            {
                while (true)
                {
                    var (type, status, payload) = ReadMessage(s);
                    if (type == 0) break;
                    var w = new TdsWriter();
                    var r = new BinaryReader(new MemoryStream(payload), Encoding.Unicode);
                    switch (type)
                    {
                        case 0x12: Send(s, PreLogin(), 0x04, packetSize); continue;
                        case 0x10:
                            {
                                uint ver = BitConverter.ToUInt32(payload, 4);
                                if (ver != 0x74000004 && ver != 0x730B0003 && ver != 0x730A0003 && ver != 0x72090002) ver = 0x74000004;
                                packetSize = Math.Clamp(BitConverter.ToInt32(payload, 8), 512, 32767);
                                string Field(int at) { int ib = BitConverter.ToUInt16(payload, at), cch = BitConverter.ToUInt16(payload, at + 2); return Encoding.Unicode.GetString(payload, ib, cch * 2); }
                                string db = Field(68);
                                // Logins asking for integrated security are refused, while SQL
                                // Server accepts them wherever Windows authentication is set up.
                                // For other logins, neither the user name nor the password is
                                // checked; only the database is checked, through Session.Login.
                                if ((payload[25] & 0x80) != 0)
                                    throw new TsqlError(18452, "Login failed. The login is from an untrusted domain and cannot be used with Integrated authentication.", 14);
                                session = new Session(dataDir, Interlocked.Increment(ref nextSpid), w);
                                try { session.Login(db.Length == 0 ? "master" : db); }
                                catch (TsqlError e)
                                {
                                    w.Message(true, e.Number, e.Class, e.Message, "", 1);
                                    w.Message(true, 18456, 14, $"Login failed for user '{Field(40)}'.", "", 1);
                                    w.Done(0xFD, 0x02, 0, 0); Send(s, w.Finish(), 0x04, packetSize); return;
                                }
                                w.EnvChange(7, TdsWriter.Collation, Array.Empty<byte>());
                                w.LoginAck(ver);
                                w.EnvChange(4, packetSize.ToString(), "4096");
                                w.Done(0xFD, 0, 0, 0);
                                break;
                            }
                        case 0x01: case 0x03: case 0x0E:
                            {
                                if (session == null) return;
                                session.Out = w;
                                if ((status & 0x08) != 0) { session.Reset(); w.EnvChange(18, Array.Empty<byte>(), Array.Empty<byte>()); }
                                r.BaseStream.Position = r.ReadUInt32();
                                if (type == 0x01) session.ExecBatch(Encoding.Unicode.GetString(payload, (int)r.BaseStream.Position, payload.Length - (int)r.BaseStream.Position));
                                else if (type == 0x0E) TransactionRequest(session, r);
                                else foreach (var (name, args) in ReadRpc(r, payload)) session.ExecRpc(name, args);
                                break;
                            }
                        case 0x06: w.Done(0xFD, 0x20, 0, 0); break;
                        // Any other message type, a bulk load included, closes the connection
                        // without a reply, whereas SQL Server accepts bulk load requests.
                        default: return;
                    }
                    Send(s, w.Finish(), 0x04, packetSize);
                }
            }
            catch (IOException) { }
            catch (TsqlError e)
            {
                var w = new TdsWriter(); w.Message(true, e.Number, e.Class, e.Message, "", 1); w.Done(0xFD, 0x02, 0, 0);
                try { Send(s, w.Finish(), 0x04, packetSize); } catch (IOException) { }
            }
            catch (Exception e) { Console.Error.WriteLine("connection ended: " + e); }
            finally { session?.Dispose(); }
        }

        static void TransactionRequest(Session session, BinaryReader r)
        {
            ushort kind = r.ReadUInt16();
            try
            {
                switch (kind)
                {
                    case 5: session.BeginTran(); break;
                    case 7: session.Commit(); break;
                    case 8: session.Rollback(); break;
                    default: throw new TsqlError(40000, "The stand-in does not support this transaction manager request.");
                }
                session.Out.Done(0xFD, 0, 0, 0);
            }
            catch (TsqlError e) { session.Out.Message(true, e.Number, e.Class, e.Message, "", 1); session.Out.Done(0xFD, 0x02, 0, 0); }
        }

        static List<(string, List<ProcArg>)> ReadRpc(BinaryReader r, byte[] payload)
        {
            int end = payload.Length;
            var calls = new List<(string, List<ProcArg>)>();
            while (r.BaseStream.Position < end)
            {
                ushort nl = r.ReadUInt16();
                string name = nl != 0xFFFF ? TdsReader.ReadUtf16(r, nl) : r.ReadUInt16() switch
                {
                    10 => "sp_executesql", 11 => "sp_prepare", 12 => "sp_execute", 13 => "sp_prepexec", 15 => "sp_unprepare", var id => "proc id " + id
                };
                r.ReadUInt16();
                var args = new List<ProcArg>();
                while (r.BaseStream.Position < end && payload[r.BaseStream.Position] is not (0x80 or 0xFF or 0xFE))
                {
                    string pn = TdsReader.ReadUtf16(r, r.ReadByte());
                    byte st = r.ReadByte();
                    var (t, v) = TdsReader.ReadValue(r);
                    args.Add(new ProcArg { Name = pn, IsOutput = (st & 1) != 0, IsDefault = (st & 2) != 0, Type = t, Value = v });
                }
                calls.Add((name, args));
                if (r.BaseStream.Position < end) r.ReadByte();
            }
            return calls;
        }

        static byte[] PreLogin()
        {
            // VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
            var opts = new (byte, byte[])[] { (0, new byte[] { 11, 0, 0x0B, 0xB8, 0, 0 }), (1, new byte[] { 2 }), (2, new byte[] { 0 }), (3, new byte[4]), (4, new byte[] { 0 }) };
            var b = new List<byte>(); int off = opts.Length * 5 + 1; var data = new List<byte>();
            foreach (var (tok, val) in opts) { b.Add(tok); b.Add((byte)(off >> 8)); b.Add((byte)off); b.Add(0); b.Add((byte)val.Length); off += val.Length; data.AddRange(val); }
            b.Add(0xFF); b.AddRange(data);
            return b.ToArray();
        }

        static (byte, byte, byte[]) ReadMessage(Stream s)
        {
            var ms = new MemoryStream(); byte type = 0, status = 0; bool first = true;
            var hdr = new byte[8];
            while (true)
            {
                if (!ReadExact(s, hdr, 8)) return (0, 0, null);
                if (first) { type = hdr[0]; status = hdr[1]; first = false; }
                int len = hdr[2] << 8 | hdr[3];
                var data = new byte[len - 8];
                if (!ReadExact(s, data, data.Length)) return (0, 0, null);
                ms.Write(data);
                if ((hdr[1] & 1) != 0) return (type, status, ms.ToArray());
            }
        }

        static bool ReadExact(Stream s, byte[] b, int n)
        {
            for (int got = 0; got < n;) { int k = s.Read(b, got, n - got); if (k <= 0) return false; got += k; }
            return true;
        }

        static void Send(Stream s, byte[] data, byte type, int packetSize)
        {
            int max = packetSize - 8, off = 0; byte id = 1;
            do
            {
                int n = Math.Min(max, data.Length - off);
                bool last = off + n >= data.Length;
                var p = new byte[n + 8];
                p[0] = type; p[1] = (byte)(last ? 1 : 0); p[2] = (byte)((n + 8) >> 8); p[3] = (byte)(n + 8); p[6] = id++;
                Buffer.BlockCopy(data, off, p, 8, n);
                s.Write(p);
                off += n;
            } while (off < data.Length);
            s.Flush();
        }
    }
}
