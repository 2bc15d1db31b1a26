// Stands in for Microsoft SQL Server (not available on these machines): listens on 127.0.0.1, speaks TDS
// to System.Data.SqlClient and keeps each catalog (Callanex, MiddleMan, AspDotNetStorefront) in its own
// SQLite file, created from the program's T-SQL schema files (001_dataSync/sql) on first start.
// Start command: mono SqlServer.exe --port 14330 --data <dir> --schema <dir>
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text.RegularExpressions;
using System.Threading;
using Mono.Data.Sqlite;

namespace SqlServer
{
    public class SqlServerStandIn
    {
        readonly string schemaDir; readonly Catalogs cats;
        TcpListener listener; Thread acceptor; int spid = 50;
        readonly List<TcpClient> clients = new List<TcpClient>();

        public int Port { get; private set; }

        public SqlServerStandIn(int port, string dataDirectory, string schemaDirectory)
        {
            Port = port; schemaDir = schemaDirectory; cats = new Catalogs(dataDirectory);
        }

        /// <summary>Creates missing catalog files and tables from the schema, keeps the procedures, and listens.
        /// Port 0 picks a free port (see Port).</summary>
        public void Start()
        {
            cats.Load(schemaDir);
            listener = new TcpListener(IPAddress.Loopback, Port);
            listener.Start();
            Port = ((IPEndPoint)listener.LocalEndpoint).Port;
            acceptor = new Thread(Accept) { IsBackground = true, Name = "tds-accept" };
            acceptor.Start();
        }

        public void Stop()
        {
            if (listener == null) return;
            listener.Stop(); listener = null;
            lock (clients) { foreach (var c in clients) c.Close(); clients.Clear(); }
            lock (cats) cats.Close();
        }

        void Accept()
        {
            try
            {
                while (true)
                {
                    var c = listener.AcceptTcpClient();
                    c.NoDelay = true;
                    lock (clients) clients.Add(c);
                    var s = new TdsSession(c, cats, Interlocked.Increment(ref spid));
                    new Thread(() => { s.Run(); lock (clients) clients.Remove(c); }) { IsBackground = true, Name = "tds" }.Start();
                }
            }
            catch (SocketException) { }
            catch (ObjectDisposedException) { }
            catch (NullReferenceException) { }
        }

        public static int Main(string[] args)
        {
            int port = 14330; string data = "sqldata", schema = Path.Combine("001_dataSync", "sql");
            for (int i = 0; i + 1 < args.Length; i += 2)
            {
                if (args[i] == "--port") port = int.Parse(args[i + 1]);
                else if (args[i] == "--data") data = args[i + 1];
                else if (args[i] == "--schema") schema = args[i + 1];
                else { Console.Error.WriteLine("usage: SqlServer.exe --port 14330 --data <dir> --schema <dir>"); return 2; }
            }
            var s = new SqlServerStandIn(port, data, schema);
            s.Start();
            Console.WriteLine("SQL Server stand-in on 127.0.0.1:" + s.Port + ", catalogs " + string.Join(", ", s.cats.Names) + " in " + Path.GetFullPath(data));
            Thread.Sleep(Timeout.Infinite);
            return 0;
        }
    }

    /// <summary>The catalogs (one SQLite file each), their other names, and the stored procedures.</summary>
    sealed class Catalogs
    {
        public const int BusySeconds = 5;
        public readonly List<string> Names = new List<string>();
        readonly string dataDir;
        readonly Dictionary<string, string> alias = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        readonly Dictionary<string, Proc> procs = new Dictionary<string, Proc>(StringComparer.OrdinalIgnoreCase);
        readonly Dictionary<string, SqliteConnection> shared = new Dictionary<string, SqliteConnection>();

        // The program reaches the storefront catalog through the linked server [REMSF] under these names
        // (Form1.vb SFDBSrv, Form1.Inventory.vb UpdateProducts); here they all mean the storefront catalog.
        static readonly string[,] Linked = { { "StorefrontDB", "AspDotNetStorefront" }, { "RalteRen", "AspDotNetStorefront" } };

        public Catalogs(string dataDir) { this.dataDir = dataDir; }

        public string Resolve(string name) { string c; return alias.TryGetValue(name, out c) ? c : name; }

        public string Canonical(string name)
        {
            string c;
            if (!alias.TryGetValue(name, out c)) throw new SqlError("Cannot open database \"" + name + "\" requested by the login. The login failed.", 4060);
            return c;
        }

        string FileOf(string cat) { return Path.Combine(dataDir, cat + ".db"); }

        /// <summary>One connection per login catalog, shared by the client connections that log in there, every catalog
        /// attached under its name, the login catalog first so that unqualified names find its tables. Requests run one
        /// at a time (lock on this object) in SQLite's autocommit, so no client waits for another's transaction; temp
        /// triggers write, for the client connection named in tds_tran, the SQL that undoes each row change into
        /// tds_undo (see TdsSession.End).</summary>
        public SqliteConnection Open(string first)
        {
            SqliteConnection c;
            if (shared.TryGetValue(first, out c)) return c;
            // Requests run in SQLite's autocommit on this one shared connection, so a row that a
            // client changes inside its open transaction is visible to every other client at once.
            // SQL Server under its default READ COMMITTED hides uncommitted rows from other
            // connections.
            c = new SqliteConnection("Data Source=:memory:");
            c.Open();
            foreach (var cat in new[] { first }.Concat(Names.Where(n => n != first))) Run(c, "ATTACH DATABASE '" + FileOf(cat).Replace("'", "''") + "' AS \"" + cat + "\"");
            Run(c, "CREATE TEMP TABLE tds_tran (sess INTEGER)");
            Run(c, "CREATE TEMP TABLE tds_undo (sess INTEGER, sql TEXT)");
            foreach (var cat in Names)
                foreach (var t in Column(c, "SELECT name FROM \"" + cat + "\".sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%'", 0))
                {
                    var cols = Column(c, "PRAGMA \"" + cat + "\".table_info(\"" + t + "\")", 1).Select(x => "\"" + x + "\"").ToList();
                    string q = "\"" + cat + "\".\"" + t + "\"", lit = q.Replace("'", "''");
                    Undo(c, q, "INSERT", "'DELETE FROM " + lit + " WHERE rowid = ' || new.rowid");
                    Undo(c, q, "DELETE", "'INSERT INTO " + lit + " (rowid, " + string.Join(", ", cols).Replace("'", "''") + ") VALUES (' || old.rowid || "
                        + string.Concat(cols.Select(x => "', ' || quote(old." + x + ") || ")) + "')'");
                    Undo(c, q, "UPDATE", "'UPDATE " + lit + " SET rowid = ' || old.rowid || "
                        + string.Concat(cols.Select(x => "', " + x.Replace("'", "''") + " = ' || quote(old." + x + ") || ")) + "' WHERE rowid = ' || new.rowid");
                }
            return shared[first] = c;
        }

        static void Undo(SqliteConnection c, string table, string ev, string sql)
        {
            Run(c, "CREATE TEMP TRIGGER \"tds_" + ev + "_" + table.Replace("\"", "").Replace(".", "_") + "\" AFTER " + ev + " ON " + table
                + " BEGIN INSERT INTO tds_undo (sess, sql) SELECT sess, " + sql + " FROM tds_tran; END");
        }

        public void Close() { foreach (var c in shared.Values) c.Dispose(); shared.Clear(); }

        internal static List<string> Column(SqliteConnection c, string sql, int i)
        {
            var r = new List<string>();
            using (var cmd = c.CreateCommand()) { cmd.CommandText = sql; using (var rd = cmd.ExecuteReader()) while (rd.Read()) r.Add(rd.GetString(i)); }
            return r;
        }

        static void Run(SqliteConnection c, string sql)
        {
            using (var cmd = c.CreateCommand()) { cmd.CommandText = sql; cmd.CommandTimeout = BusySeconds; cmd.ExecuteNonQuery(); }
        }

        public Proc FindProc(string name, string catalog)
        {
            // Only the catalog part and the last part of the name count. The schema part is
            // dropped, so dbo.X and any other schema's X find the same procedure, whereas SQL
            // Server keeps procedures of different schemas apart.
            var parts = name.Split('.').Select(x => x.Trim().Trim('[', ']')).ToArray();
            string cat = parts.Length >= 3 ? Resolve(parts[parts.Length - 3]) : catalog;
            Proc p;
            if (!procs.TryGetValue(cat + "." + parts[parts.Length - 1], out p)) throw new SqlError("Could not find stored procedure '" + name + "'.", 2812);
            return p;
        }

        /// <summary>Reads the schema files (GO-separated T-SQL): CREATE DATABASE makes a catalog file when it is
        /// missing, CREATE TABLE adds missing tables, CREATE PROCEDURE is kept; other statements (seed rows) run only
        /// into a catalog file made now.</summary>
        public void Load(string schemaDir)
        {
            Directory.CreateDirectory(dataDir);
            var fresh = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            using (var c = new SqliteConnection("Data Source=:memory:"))
            {
                c.Open();
                string cur = null;
                foreach (var file in Directory.GetFiles(schemaDir, "*.sql").OrderBy(f => f, StringComparer.Ordinal))
                    foreach (var batch in Regex.Split(File.ReadAllText(file), @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
                    {
                        var sig = Lexer.Sig(Lexer.Lex(batch));
                        if (sig.Count == 0) continue;
                        int n = Lexer.Next(sig, 0);
                        if (sig[0].Is("CREATE") && (sig[n].Is("PROC") || sig[n].Is("PROCEDURE")))
                        {
                            var p = ParseProc(sig, n, cur);
                            procs[p.Catalog + "." + p.Name] = p;
                            continue;
                        }
                        foreach (var st in Lexer.Statements(sig))
                        {
                            int k = Lexer.Next(st, 0);
                            if (st[0].Is("CREATE") && st[k].Is("DATABASE"))
                            {
                                string cat = st[Lexer.Next(st, k)].Name;
                                if (!Names.Contains(cat)) { Names.Add(cat); alias[cat] = cat; }
                                if (!File.Exists(FileOf(cat))) fresh.Add(cat);
                                Run(c, "ATTACH DATABASE '" + FileOf(cat).Replace("'", "''") + "' AS \"" + cat + "\"");
                                Run(c, "PRAGMA \"" + cat + "\".journal_mode=WAL");
                                for (int i = 0; i < Linked.GetLength(0); i++) if (Linked[i, 1] == cat) alias[Linked[i, 0]] = cat;
                            }
                            else if (st[0].Is("USE")) cur = Canonical(st[k].Name);
                            else if (st[0].Is("CREATE") && st[k].Is("TABLE")) Run(c, CreateTable(st, k, cur));
                            else if (fresh.Contains(cur))
                                new Exec { Db = c, Cats = this, Catalog = cur }.RunStatements(st);
                        }
                    }
            }
        }

        /// <summary>CREATE TABLE in T-SQL → CREATE TABLE IF NOT EXISTS in SQLite: IDENTITY columns become
        /// INTEGER PRIMARY KEY AUTOINCREMENT, text columns compare without case as SQL Server's default collation does.</summary>
        string CreateTable(List<Tok> s, int k, string cat)
        {
            int open = s.FindIndex(k, x => x.Is("(")), close = Lexer.Match(s, open);
            var name = s.GetRange(k + 1, open - k - 1).Where(x => x.IsName).Last().Name;
            var defs = new List<string>();
            foreach (var d in Lexer.Commas(s, open + 1, close))
            {
                var t = d.Where(x => !x.Is("CLUSTERED") && !x.Is("NONCLUSTERED")).ToList();
                if (t[0].Is("CONSTRAINT") || t[0].Is("PRIMARY") || t[0].Is("UNIQUE") || t[0].Is("FOREIGN") || t[0].Is("CHECK"))
                {
                    defs.Add(Rewriter.ToSqlite(t, cat, this)); continue;
                }
                int ty = Lexer.Next(t, 0), tyEnd = ty;
                int nx = Lexer.Next(t, ty);
                if (nx > 0 && t[nx].Is("(")) tyEnd = Lexer.Match(t, nx);
                // SQLite does not enforce the declared length, so a value longer than, for
                // example, nvarchar(50) is stored whole here instead of failing with SQL Server's
                // truncation error.
                string type = Regex.Replace(Lexer.Join(t.GetRange(ty, tyEnd - ty + 1)).Trim(), @"\(\s*max\s*\)", "(2147483647)", RegexOptions.IgnoreCase);
                var rest = t.Skip(tyEnd + 1).ToList();
                int id = rest.FindIndex(x => x.Is("IDENTITY"));
                if (id >= 0)
                {
                    int ip = Lexer.Next(rest, id);
                    // The seed and increment inside IDENTITY(...) are dropped, so new keys follow
                    // SQLite's AUTOINCREMENT, starting at 1 and going past the largest key used so
                    // far, whereas SQL Server starts at the seed and steps by the increment.
                    if (ip > 0 && rest[ip].Is("(")) rest.RemoveRange(id, Lexer.Match(rest, ip) - id + 1); else rest.RemoveAt(id);
                    string r = Regex.Replace(Lexer.Join(rest), @"\b(PRIMARY\s+KEY|NOT\s+NULL)\b", "", RegexOptions.IgnoreCase);
                    defs.Add("\"" + t[0].Name + "\" INTEGER PRIMARY KEY AUTOINCREMENT " + r.Trim());
                    continue;
                }
                string l = type.ToLowerInvariant();
                bool text = l.Contains("char") || l.Contains("text");
                // SQLite's NOCASE folds only ASCII letters, so non-ASCII letters such as accented
                // ones still compare by case here, unlike SQL Server's case-insensitive default
                // collation.
                defs.Add("\"" + t[0].Name + "\" " + type + (text ? " COLLATE NOCASE " : " ") + Rewriter.ToSqlite(rest, cat, this));
            }
            return "CREATE TABLE IF NOT EXISTS \"" + cat + "\".\"" + name + "\" (\n  " + string.Join(",\n  ", defs) + ")";
        }

        /// <summary>CREATE PROC[EDURE] [dbo.]Name @p type [= default] [OUTPUT], ... AS [BEGIN] body [END]</summary>
        static Proc ParseProc(List<Tok> s, int kw, string cat)
        {
            int n = Lexer.Next(s, kw), e = n;
            while (e + 2 < s.Count && s[e + 1].Is(".") && s[e + 2].IsName) e += 2;
            var p = new Proc { Catalog = cat, Name = s[e].Name };
            int d = 0, asAt = -1;
            for (int i = e + 1; i < s.Count && asAt < 0; i++) { if (s[i].Is("(")) d++; else if (s[i].Is(")")) d--; else if (d == 0 && s[i].Is("AS")) asAt = i; }
            var decl = Lexer.Trim(s.GetRange(e + 1, asAt - e - 1));
            if (decl.Count > 0 && decl[0].Is("(")) decl = Lexer.Trim(decl.GetRange(1, decl.Count - 2));
            if (decl.Count > 0)
                foreach (var a in Lexer.Commas(decl, 0, decl.Count))
                {
                    var pp = new ProcParam { Name = a[0].T };
                    int eq = a.FindIndex(x => x.Is("=")), outAt = a.FindIndex(x => x.Is("OUTPUT") || x.Is("OUT"));
                    int typeEnd = eq >= 0 ? eq : outAt >= 0 ? outAt : a.Count;
                    pp.Type = Lexer.Join(a.GetRange(1, typeEnd - 1)).Trim();
                    pp.Output = outAt >= 0;
                    if (eq >= 0) pp.Default = Lexer.Trim(a.GetRange(eq + 1, (outAt >= 0 ? outAt : a.Count) - eq - 1));
                    p.Params.Add(pp);
                }
            var body = Lexer.Trim(s.GetRange(asAt + 1, s.Count - asAt - 1));
            int b2 = Lexer.Next(body, 0);
            if (body[0].Is("BEGIN") && !(b2 > 0 && (body[b2].Is("TRAN") || body[b2].Is("TRANSACTION"))) && body[body.Count - 1].Is("END"))
                body = body.GetRange(1, body.Count - 2);
            p.Body = body;
            return p;
        }
    }
}
