// Stands in for SQL Server's network side: one TDS 7.4 connection as System.Data.SqlClient speaks it
// (pre-login without encryption, login, SQL batches, RPC for stored procedures and sp_executesql,
// transaction manager requests, attention), answered from the login catalog's shared SQLite connection; a transaction
// is kept as an undo log of its own row changes, so other connections never wait for it (see End).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Text;
using Mono.Data.Sqlite;

namespace SqlServer
{
    sealed class TdsSession
    {
        readonly TcpClient client; readonly Stream net; readonly Catalogs cats;
        SqliteConnection db; string loginDb, catalog; bool noCount, inTran;
        int packetSize = 4096; long tranId; readonly int spid;
        static readonly byte[] Collation = { 0x09, 0x04, 0xD0, 0x00, 0x34 };  // Latin1 general, case-insensitive
        static readonly Encoding Ucs2 = Encoding.Unicode;

        public TdsSession(TcpClient c, Catalogs cats, int spid) { client = c; net = c.GetStream(); this.cats = cats; this.spid = spid; }

        public void Run()
        {
            try
            {
                byte type, status; byte[] msg;
                while ((msg = Read(out type, out status)) != null)
                {
                    if (type == 0x12) { PreLogin(); continue; }
                    var w = new Tokens();
                    // Each request of every session that shares this Catalogs object runs under
                    // one lock, so requests execute one at a time, whereas SQL Server serves its
                    // connections concurrently.
                    lock (cats)
                        try
                        {
                            if ((status & 0x18) != 0 && db != null) { Reset((status & 0x10) != 0); w.EnvChange(18, new byte[] { 0 }, new byte[] { 0 }); }
                            if (db != null) Own();
                            switch (type)
                            {
                                case 0x10: Login(msg, w); break;
                                case 0x01: Batch(msg, w); break;
                                case 0x03: Rpc(msg, w); break;
                                case 0x0E: Transaction(msg, w); break;
                                case 0x06: w.Done(0xFD, 0x20, 0, 0); break;
                                default: throw new SqlError("Unsupported TDS message type " + type + ".");
                            }
                        }
                        catch (Exception e) when (!(e is IOException))
                        {
                            w = new Tokens(); w.Error(SqlError.From(e)); w.Done(0xFD, 0x02, 0, 0);
                        }
                    Send(w.Finish());
                }
            }
            catch (IOException) { }
            catch (ObjectDisposedException) { }
            finally
            {
                // a client connection that drops rolls its open transaction back, as SQL Server does
                try { lock (cats) if (inTran) End(false); } catch (Exception) { }
                client.Close();
            }
        }

        // ---- packets ----

        byte[] Read(out byte type, out byte status)
        {
            var all = new MemoryStream(); type = 0; status = 0; bool first = true;
            while (true)
            {
                var h = ReadN(8);
                if (h == null) return null;
                if (first) { type = h[0]; status = h[1]; first = false; }
                int len = (h[2] << 8) | h[3];
                var body = ReadN(len - 8);
                if (body == null) return null;
                all.Write(body, 0, body.Length);
                if ((h[1] & 0x01) != 0) return all.ToArray();
            }
        }

        byte[] ReadN(int n)
        {
            var b = new byte[n]; int o = 0;
            while (o < n) { int r = net.Read(b, o, n - o); if (r <= 0) return null; o += r; }
            return b;
        }

        void Send(byte[] data)
        {
            int max = packetSize - 8, o = 0; byte id = 1;
            do
            {
                int n = Math.Min(max, data.Length - o);
                var h = new byte[] { 0x04, (byte)(o + n >= data.Length ? 1 : 0), (byte)((n + 8) >> 8), (byte)(n + 8), (byte)(spid >> 8), (byte)spid, id++, 0 };
                net.Write(h, 0, 8); net.Write(data, o, n); o += n;
            } while (o < data.Length);
            net.Flush();
        }

        // ---- login ----

        void PreLogin()
        {
            // VERSION (11.0), ENCRYPTION = not supported, INSTOPT, MARS off
            var opts = new byte[][] { new byte[] { 11, 0, 0, 0, 0, 0 }, new byte[] { 2 }, new byte[] { 0 }, new byte[] { 0 } };
            byte[] ids = { 0, 1, 2, 4 };
            var m = new MemoryStream(); int off = ids.Length * 5 + 1;
            for (int i = 0; i < ids.Length; i++) { m.WriteByte(ids[i]); m.WriteByte((byte)(off >> 8)); m.WriteByte((byte)off); m.WriteByte(0); m.WriteByte((byte)opts[i].Length); off += opts[i].Length; }
            m.WriteByte(0xFF);
            foreach (var o in opts) m.Write(o, 0, o.Length);
            Send(m.ToArray());
        }

        void Login(byte[] m, Tokens w)
        {
            // Only the packet size and the database name are read from the login message, and user
            // name and password are never checked, unlike SQL Server, which authenticates the
            // login.
            int ps = BitConverter.ToInt32(m, 8);
            string dbName = Ucs2.GetString(m, BitConverter.ToUInt16(m, 68), BitConverter.ToUInt16(m, 70) * 2);
            try
            {
                loginDb = dbName.Length == 0 ? cats.Names[0] : cats.Canonical(dbName);
            }
            catch (SqlError e) { w.Error(e, 4060, 11); w.Done(0xFD, 0x02, 0, 0); return; }
            catalog = loginDb;
            db = cats.Open(loginDb);
            w.EnvChange(1, BVar(catalog), BVar("master"));
            w.EnvChange(7, Prefixed(Collation), new byte[] { 0 });
            w.EnvChange(2, BVar("us_english"), new byte[] { 0 });
            var ack = new MemoryStream();
            ack.WriteByte(1); ack.Write(new byte[] { 0x74, 0, 0, 4 }, 0, 4);
            var prog = BVar("Microsoft SQL Server"); ack.Write(prog, 0, prog.Length);
            ack.Write(new byte[] { 11, 0, 0, 0 }, 0, 4);
            w.Token(0xAD, ack.ToArray());
            packetSize = Math.Max(512, Math.Min(32767, ps));
            w.EnvChange(4, BVar(packetSize.ToString(CultureInfo.InvariantCulture)), BVar("4096"));
            w.Done(0xFD, 0, 0, 0);
        }

        void Reset(bool keepTran)
        {
            if (inTran && !keepTran) End(false);
            catalog = loginDb; noCount = false;
        }

        // ---- requests ----

        static int SkipHeaders(byte[] m) { return m.Length >= 4 ? BitConverter.ToInt32(m, 0) : 0; }

        void Batch(byte[] m, Tokens w)
        {
            int o = SkipHeaders(m);
            string sql = Ucs2.GetString(m, o, m.Length - o);
            var x = NewExec();
            SqlError err = null;
            // Any error ends the whole batch, and the results of earlier statements are still
            // sent. SQL Server lets many statement-level errors, such as a duplicate key, end only
            // that statement and then runs the rest.
            try { x.RunBatch(sql); } catch (Exception e) { err = SqlError.From(e); }
            catalog = x.Catalog; noCount = x.NoCount;
            try { Write(w, x.Results, 0xFD, noCount); } catch (SqlError e) { err = err ?? e; }
            if (err != null) { w.Error(err); w.Done(0xFD, 0x02, 0, 0); }
        }

        Exec NewExec() { return new Exec { Db = db, Cats = cats, Catalog = catalog, NoCount = noCount }; }

        void Rpc(byte[] m, Tokens w)
        {
            var r = new Reader(m, SkipHeaders(m));
            while (r.More)
            {
                string proc; int len = r.U16();
                // Only numbered procedure id 10, sp_executesql, is served; any other id is
                // rejected below with error 2812, where SQL Server would run that procedure.
                if (len == 0xFFFF) { int id = r.U16(); proc = id == 10 ? "sp_executesql" : "#" + id; }
                else proc = r.Str(len);
                r.U16();  // option flags
                var ps = new List<RpcParam>();
                while (r.More && r.Peek != 0x80 && r.Peek != 0xFF && r.Peek != 0xFE) ps.Add(r.Param());
                bool last = !r.More;
                if (!last) r.Byte();
                ExecRpc(proc, ps, w, last);
            }
        }

        void ExecRpc(string proc, List<RpcParam> ps, Tokens w, bool last)
        {
            var x = NewExec(); Exec run = x;
            SqlError err = null;
            try
            {
                if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
                {
                    if (ps.Count == 0) throw new SqlError("Procedure expects parameter '@statement'.", 201);
                    // The second argument, the parameter declaration list, is skipped, so each
                    // value keeps the type it arrived with and is not converted to the declared
                    // type as SQL Server would convert it.
                    foreach (var p in ps.Skip(2)) x.Vars[p.Name] = Exec.Bindable(p.Value);
                    x.RunBatch(Convert.ToString(ps[0].Value));
                }
                else if (proc.StartsWith("#")) throw new SqlError("Unsupported RPC procedure id " + proc.Substring(1) + ".", 2812);
                else
                {
                    var pr = cats.FindProc(proc, catalog);
                    run = x.Call(pr, ps.Select(p => new KeyValuePair<string, object>(p.Name.Length == 0 ? null : p.Name, Exec.Bindable(p.Value))).ToList());
                }
            }
            catch (Exception e) { err = SqlError.From(e); }
            try { Write(w, run.Results, 0xFF, run.NoCount); } catch (SqlError e) { err = err ?? e; }
            if (err != null) { w.Error(err); w.Done(0xFE, (ushort)(0x02 | (last ? 0 : 1)), 0, 0); return; }
            w.Token(0x79, BitConverter.GetBytes(run.ReturnStatus));
            for (int i = 0; i < ps.Count; i++)
            {
                if (!ps[i].Output) continue;
                object v; run.Vars.TryGetValue(ps[i].Name, out v);
                var b = new MemoryStream(); var bw = new BinaryWriter(b);
                bw.Write((ushort)i); bw.Write(BVar(ps[i].Name)); bw.Write((byte)1); bw.Write(0u); bw.Write((ushort)1);
                var col = new Column { Name = ps[i].Name, Type = ps[i].Type, Size = ps[i].Size };
                Tokens.TypeInfo(bw, col); Tokens.Value(bw, col, ValueFor(v ?? DBNull.Value, col));
                w.Token(0xAC, b.ToArray());
            }
            w.Done(0xFE, (ushort)(last ? 0 : 1), 0, 0);
        }

        static object ValueFor(object v, Column c)
        {
            if (v is DBNull) return v;
            if (c.Type == "datetime" && v is string) return DateTime.Parse((string)v, CultureInfo.InvariantCulture);
            if (c.Type == "uniqueidentifier" && v is string) return new Guid((string)v);
            return v;
        }

        void Transaction(byte[] m, Tokens w)
        {
            int o = SkipHeaders(m);
            int req = BitConverter.ToUInt16(m, o);
            var old = BitConverter.GetBytes(tranId);
            try
            {
                if (req == 5)       // begin
                {
                    // Changes made inside the transaction are written at once and only an undo log
                    // is kept, so other connections see them before commit, unlike SQL Server's
                    // default READ COMMITTED isolation.
                    inTran = true; tranId++; Own();
                    w.EnvChange(8, Prefixed(BitConverter.GetBytes(tranId)), new byte[] { 0 });
                }
                else if (req == 7 || req == 8)   // commit, rollback
                {
                    // A rollback request always undoes the whole transaction, and any savepoint
                    // name it carries is not read, whereas SQL Server rolls back only to the named
                    // savepoint.
                    if (inTran) End(req == 7);
                    w.EnvChange((byte)(req == 7 ? 9 : 10), new byte[] { 0 }, Prefixed(old));
                }
                else if (req == 9) { }   // save point: nothing to keep
                else throw new SqlError("Unsupported transaction request " + req + ".");
                w.Done(0xFD, 0, 0, 0);
            }
            catch (Exception e) { w.Error(SqlError.From(e)); w.Done(0xFD, 0x02, 0, 0); }
        }

        /// <summary>Names this client connection to the undo triggers while it is in a transaction (Catalogs.Open).</summary>
        void Own()
        {
            Sql("DELETE FROM tds_tran");
            if (inTran) Sql("INSERT INTO tds_tran (sess) VALUES (" + spid + ")");
        }

        /// <summary>Ends this client connection's transaction: a commit forgets its undo log, a rollback first runs it
        /// backwards, so only this connection's changes (inside procedures too) are undone.</summary>
        void End(bool commit)
        {
            Sql("DELETE FROM tds_tran");
            try { if (!commit) foreach (var u in Catalogs.Column(db, "SELECT sql FROM tds_undo WHERE sess = " + spid + " ORDER BY rowid DESC", 0)) Sql(u); }
            finally { Sql("DELETE FROM tds_undo WHERE sess = " + spid); inTran = false; }
        }

        void Sql(string s)
        {
            using (var c = db.CreateCommand())
            {
                c.CommandText = s; c.CommandTimeout = Catalogs.BusySeconds;
                if (Exec.Trace) Console.Error.WriteLine("[" + db.GetHashCode() + "] " + s);
                try { c.ExecuteNonQuery(); } catch (SqliteException e) { throw Exec.Error(e); }
            }
        }

        /// <summary>Result sets and row counts as COLMETADATA/ROW and DONE (0xFD) or DONEINPROC (0xFF) tokens.</summary>
        static void Write(Tokens w, List<Result> results, byte done, bool noCount)
        {
            foreach (var r in results)
            {
                if (r.Columns != null)
                {
                    var b = new MemoryStream(); var bw = new BinaryWriter(b);
                    bw.Write((ushort)r.Columns.Length);
                    foreach (var c in r.Columns) { bw.Write(0u); bw.Write((ushort)0x09); Tokens.TypeInfo(bw, c); bw.Write(BVar(c.Name)); }
                    w.Token(0x81, b.ToArray());
                    foreach (var row in r.Rows)
                    {
                        b = new MemoryStream(); bw = new BinaryWriter(b);
                        for (int i = 0; i < row.Length; i++) Tokens.Value(bw, r.Columns[i], row[i]);
                        w.Token(0xD1, b.ToArray());
                    }
                }
                if (r.Count >= 0) w.Done(done, (ushort)(0x01 | (noCount ? 0 : 0x10)), (ushort)(r.Columns != null ? 0xC1 : 0), r.Count);
            }
        }

        internal static byte[] BVar(string s) { var b = Ucs2.GetBytes(s); return new[] { (byte)s.Length }.Concat(b).ToArray(); }
        static byte[] Prefixed(byte[] b) { return new[] { (byte)b.Length }.Concat(b).ToArray(); }

        sealed class RpcParam { public string Name, Type; public int Size; public bool Output; public object Value; }

        /// <summary>Reads RPC names and parameters (TYPE_INFO and value) as SqlClient sends them.</summary>
        sealed class Reader
        {
            readonly byte[] m; int o;
            public Reader(byte[] m, int o) { this.m = m; this.o = o; }
            public bool More { get { return o < m.Length; } }
            public byte Peek { get { return m[o]; } }
            public byte Byte() { return m[o++]; }
            public int U16() { int v = BitConverter.ToUInt16(m, o); o += 2; return v; }
            public int I32() { int v = BitConverter.ToInt32(m, o); o += 4; return v; }
            public string Str(int chars) { var s = Ucs2.GetString(m, o, chars * 2); o += chars * 2; return s; }
            byte[] Bytes(int n) { var b = new byte[n]; Array.Copy(m, o, b, 0, n); o += n; return b; }

            public RpcParam Param()
            {
                var p = new RpcParam { Name = Str(Byte()) };
                p.Output = (Byte() & 1) != 0;
                byte t = Byte(); int max = 0; Encoding enc = null;
                switch (t)
                {
                    case 0x30: case 0x32: case 0x34: case 0x38: case 0x7F: case 0x3B: case 0x3E: case 0x3C: case 0x7A: case 0x3D: case 0x3A: case 0x1F:
                        max = t == 0x30 || t == 0x32 ? 1 : t == 0x34 ? 2 : t == 0x38 || t == 0x3B || t == 0x7A || t == 0x3A ? 4 : t == 0x1F ? 0 : 8;
                        p.Value = max == 0 ? DBNull.Value : Fixed(t, Bytes(max)); break;
                    case 0x24: case 0x26: case 0x68: case 0x6D: case 0x6E: case 0x6F:
                        max = Byte(); { int n = Byte(); p.Value = n == 0 ? DBNull.Value : Fixed(t, Bytes(n)); } break;
                    case 0x6A: case 0x6C:
                        max = Byte(); Byte(); { int scale = Byte(), n = Byte(); p.Value = n == 0 ? DBNull.Value : (object)Dec(Bytes(n), scale); } break;
                    case 0xA5: case 0xAD: case 0xA7: case 0xAF: case 0xE7: case 0xEF:
                        max = U16();
                        if (t == 0xA7 || t == 0xAF || t == 0xE7 || t == 0xEF) enc = Enc(t, Bytes(5));
                        { var b = max == 0xFFFF ? Plp() : Short(); p.Value = b == null ? DBNull.Value : enc == null ? (object)b : enc.GetString(b); }
                        break;
                    case 0x22: case 0x23: case 0x63:
                        I32();
                        if (t != 0x22) enc = Enc(t, Bytes(5));
                        { int n = I32(); p.Value = n == -1 ? DBNull.Value : enc == null ? (object)Bytes(n) : enc.GetString(Bytes(n)); max = -1; }
                        break;
                    case 0x62:
                        I32();
                        {
                            int n = I32();
                            if (n == 0) { p.Value = DBNull.Value; break; }
                            int end = o + n; byte bt = Byte(); int props = Byte();
                            if (bt == 0xA7 || bt == 0xAF || bt == 0xE7 || bt == 0xEF) { var e = Enc(bt, Bytes(5)); Bytes(props - 5 + 0); p.Value = e.GetString(Bytes(end - o)); t = 0xE7; }
                            else if (bt == 0x6A || bt == 0x6C) { Byte(); int sc = Byte(); p.Value = Dec(Bytes(end - o), sc); t = 0x6D; }
                            else { Bytes(props); t = bt; p.Value = Fixed(bt, Bytes(end - o)); }
                            o = end; max = 8;
                        }
                        break;
                    default: throw new SqlError("Unsupported parameter type 0x" + t.ToString("X2") + " for " + p.Name + ".");
                }
                SetType(p, t, max);
                return p;
            }

            static void SetType(RpcParam p, byte t, int max)
            {
                switch (t)
                {
                    case 0x30: p.Type = "tinyint"; break;
                    case 0x34: p.Type = "smallint"; break;
                    case 0x38: p.Type = "int"; break;
                    case 0x7F: p.Type = "bigint"; break;
                    case 0x26: p.Type = max == 1 ? "tinyint" : max == 2 ? "smallint" : max == 8 ? "bigint" : "int"; break;
                    case 0x32: case 0x68: p.Type = "bit"; break;
                    case 0x3B: case 0x3E: case 0x6D: case 0x6A: case 0x6C: p.Type = "float"; break;
                    case 0x3C: case 0x7A: case 0x6E: p.Type = "money"; break;
                    case 0x3D: case 0x3A: case 0x6F: p.Type = "datetime"; break;
                    case 0x24: p.Type = "uniqueidentifier"; break;
                    case 0xA5: case 0xAD: case 0x22: p.Type = "varbinary"; p.Size = -1; break;
                    default: p.Type = "nvarchar"; p.Size = max == 0xFFFF || max < 0 ? -1 : Math.Max(1, (t == 0xE7 || t == 0xEF) ? max / 2 : max); break;
                }
            }

            byte[] Short() { int n = U16(); return n == 0xFFFF ? null : Bytes(n); }

            byte[] Plp()
            {
                ulong total = BitConverter.ToUInt64(m, o); o += 8;
                if (total == ulong.MaxValue) return null;
                var b = new MemoryStream();
                for (int n; (n = I32()) != 0;) b.Write(Bytes(n), 0, n);
                return b.ToArray();
            }

            static Encoding Enc(byte t, byte[] collation)
            {
                if (t == 0xE7 || t == 0xEF || t == 0x63) return Ucs2;
                // The collation bytes are ignored, and every non-Unicode string is decoded as code
                // page 1252 (or ISO-8859-1 where 1252 is unavailable), whereas SQL Server takes
                // the code page from the collation.
                try { return Encoding.GetEncoding(1252); } catch (Exception) { return Encoding.GetEncoding(28591); }
            }

            static decimal Dec(byte[] b, int scale)
            {
                var mag = new int[4];
                for (int i = 1; i < b.Length && i < 17; i += 4) mag[(i - 1) / 4] = BitConverter.ToInt32(b.Concat(new byte[4]).ToArray(), i);
                return new decimal(mag[0], mag[1], mag[2], b[0] == 0, (byte)scale);
            }

            static object Fixed(byte t, byte[] b)
            {
                int n = b.Length;
                switch (t)
                {
                    case 0x24: return new Guid(b);
                    case 0x32: case 0x68: return b[0] != 0;
                    case 0x3B: case 0x3E: case 0x6D: return n == 4 ? (double)BitConverter.ToSingle(b, 0) : BitConverter.ToDouble(b, 0);
                    case 0x3C: case 0x7A: case 0x6E:
                        return n == 4 ? BitConverter.ToInt32(b, 0) / 10000m : (((long)BitConverter.ToInt32(b, 0) << 32) | BitConverter.ToUInt32(b, 4)) / 10000m;
                    case 0x3D: case 0x3A: case 0x6F:
                        if (n == 4) return new DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2));
                        return new DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) * 10 / 3.0));
                    default: return n == 1 ? b[0] : n == 2 ? BitConverter.ToInt16(b, 0) : n == 4 ? BitConverter.ToInt32(b, 0) : (object)BitConverter.ToInt64(b, 0);
                }
            }
        }
    }

    /// <summary>Builds the token stream of one reply.</summary>
    sealed class Tokens
    {
        readonly MemoryStream b = new MemoryStream(); readonly BinaryWriter w;
        long lastDone = -1;
        public Tokens() { w = new BinaryWriter(b); }

        public void Token(byte type, byte[] data)
        {
            w.Write(type);
            if (type == 0xAD || type == 0xAA || type == 0xAB || type == 0xE3) w.Write((ushort)data.Length);
            w.Write(data);
        }

        public void EnvChange(byte type, byte[] now, byte[] old) { Token(0xE3, new[] { type }.Concat(now).Concat(old).ToArray()); }

        public void Done(byte token, ushort status, ushort cmd, long count)
        {
            w.Write(token); lastDone = b.Position; w.Write(status); w.Write(cmd); w.Write(count);
        }

        public void Error(SqlError e, int number = 0, byte cls = 16)
        {
            var d = new MemoryStream(); var x = new BinaryWriter(d);
            x.Write(number != 0 ? number : e.Number); x.Write((byte)1); x.Write(cls);
            x.Write((ushort)e.Message.Length); x.Write(Encoding.Unicode.GetBytes(e.Message));
            // The server name is fixed, the procedure name is empty and the line number is always
            // 1, whereas SQL Server reports its own name and the procedure and line that raised
            // the error.
            x.Write(TdsSession.BVar("127.0.0.1")); x.Write((byte)0); x.Write(1);
            Token(0xAA, d.ToArray());
        }

        /// <summary>The last DONE of a reply carries no "more" bit.</summary>
        public byte[] Finish()
        {
            var a = b.ToArray();
            if (lastDone >= 0 && lastDone + 12 == a.Length) a[lastDone] &= 0xFE;
            return a;
        }

        public static void TypeInfo(BinaryWriter w, Column c)
        {
            switch (c.Type)
            {
                case "tinyint": w.Write((byte)0x26); w.Write((byte)1); break;
                case "smallint": w.Write((byte)0x26); w.Write((byte)2); break;
                case "int": w.Write((byte)0x26); w.Write((byte)4); break;
                case "bigint": w.Write((byte)0x26); w.Write((byte)8); break;
                case "bit": w.Write((byte)0x68); w.Write((byte)1); break;
                case "float": w.Write((byte)0x6D); w.Write((byte)8); break;
                case "money": w.Write((byte)0x6E); w.Write((byte)8); break;
                case "datetime": w.Write((byte)0x6F); w.Write((byte)8); break;
                case "uniqueidentifier": w.Write((byte)0x24); w.Write((byte)16); break;
                case "varbinary": w.Write((byte)0xA5); w.Write((ushort)0xFFFF); break;
                // Every string column is sent as nvarchar with this one fixed collation, whatever
                // collation or char/varchar kind it was declared with.
                default: w.Write((byte)0xE7); w.Write((ushort)(c.Size < 0 ? 0xFFFF : c.Size * 2)); w.Write(new byte[] { 0x09, 0x04, 0xD0, 0x00, 0x34 }); break;
            }
        }

        public static void Value(BinaryWriter w, Column c, object v)
        {
            var inv = CultureInfo.InvariantCulture;
            bool nul = v == null || v is DBNull;
            try
            {
                switch (c.Type)
                {
                    case "tinyint": case "smallint": case "int": case "bigint": case "bit":
                        int n = c.Type == "tinyint" || c.Type == "bit" ? 1 : c.Type == "smallint" ? 2 : c.Type == "int" ? 4 : 8;
                        if (nul) { w.Write((byte)0); return; }
                        long l = v is string ? (long)Math.Round(double.Parse((string)v, inv)) : v is bool ? ((bool)v ? 1 : 0) : Convert.ToInt64(v, inv);
                        if (c.Type == "bit") l = l != 0 ? 1 : 0;
                        w.Write((byte)n);
                        if (n == 1) w.Write(checked((byte)l)); else if (n == 2) w.Write(checked((short)l)); else if (n == 4) w.Write(checked((int)l)); else w.Write(l);
                        return;
                    case "float":
                        if (nul) { w.Write((byte)0); return; }
                        w.Write((byte)8); w.Write(Convert.ToDouble(v, inv)); return;
                    case "money":
                        if (nul) { w.Write((byte)0); return; }
                        long m = (long)Math.Round(Convert.ToDecimal(v, inv) * 10000m);
                        w.Write((byte)8); w.Write((int)(m >> 32)); w.Write((uint)m); return;
                    case "datetime":
                        if (nul) { w.Write((byte)0); return; }
                        var d = v is DateTime ? (DateTime)v : DateTime.Parse(Convert.ToString(v, inv), inv);
                        var since = d - new DateTime(1900, 1, 1);
                        w.Write((byte)8); w.Write((int)Math.Floor(since.TotalDays)); w.Write((uint)Math.Round((d - d.Date).TotalMilliseconds * 0.3)); return;
                    case "uniqueidentifier":
                        if (nul) { w.Write((byte)0); return; }
                        w.Write((byte)16); w.Write((v is Guid ? (Guid)v : new Guid(Convert.ToString(v, inv))).ToByteArray()); return;
                    case "varbinary":
                        Plp(w, nul ? null : v as byte[] ?? Encoding.UTF8.GetBytes(Convert.ToString(v, inv))); return;
                    default:
                        var s = nul ? null : Encoding.Unicode.GetBytes(v is DateTime ? ((DateTime)v).ToString("yyyy-MM-dd HH:mm:ss.fff", inv) : Convert.ToString(v, inv));
                        if (c.Size < 0) { Plp(w, s); return; }
                        if (s == null) { w.Write((ushort)0xFFFF); return; }
                        if (s.Length > c.Size * 2) Array.Resize(ref s, c.Size * 2);
                        w.Write((ushort)s.Length); w.Write(s); return;
                }
            }
            catch (Exception e) when (e is FormatException || e is OverflowException || e is InvalidCastException)
            {
                throw new SqlError("Conversion failed for column " + c.Name + " (" + c.Type + "): " + e.Message, 245);
            }
        }

        static void Plp(BinaryWriter w, byte[] s)
        {
            if (s == null) { w.Write(ulong.MaxValue); return; }
            w.Write((ulong)s.Length);
            if (s.Length > 0) { w.Write(s.Length); w.Write(s); }
            w.Write(0);
        }
    }
}
